' Stand-in for the component CRFatorMgr80 (profile-factor manager), rebuilt from its callers in src.
'
' CRGerenciadorFatores reads the factor groups, factors and degrees of tables CAD_GRUPO_FATOR,
' CAD_FATOR and CAD_GRAU_FATOR on the connection it is given (CR_BDConexao; the session connection
' CRLib80.CR_Conexao.BD when none was given). CR_Exibe shows a modal list of the factors of group
' CR_CodGrupoFator with their degrees (form "frmFatores": ListView "lvFatores", Buttons "cmdOK" /
' "cmdCancela"); the chosen row is left in CR_CodFator, CR_DenominacaoFator, CR_OrdemGrau and
' CR_DescricaoGrau. CR_GetGrau looks one degree up.
Imports System.Data.Odbc

Namespace CRFatorMgr80

    Public Enum crEnumFATORModo
        PESQUISA = 0
    End Enum

    Public Class CRGerenciadorFatores

        Private mCodFator As String = ""
        Private mDenominacaoFator As String = ""
        Private mOrdemGrau As String = ""
        Private mDescricaoGrau As String = ""

        Public Property CR_BDClasse As Short = 2
        Public Property CR_BDConexao As ADODB.Connection
        ' True: the dialog shows the group's code and name above the list.
        Public Property CR_MostraTitulo As Boolean = True
        Public Property CR_ModoOperacao As crEnumFATORModo = crEnumFATORModo.PESQUISA
        Public Property CR_CodGrupoFator As String = ""

        Public ReadOnly Property CR_CodFator As String
            Get
                Return mCodFator
            End Get
        End Property

        Public ReadOnly Property CR_DenominacaoFator As String
            Get
                Return mDenominacaoFator
            End Get
        End Property

        ' Degree number of the chosen row ("" when the factor has no degree or nothing was chosen).
        Public ReadOnly Property CR_OrdemGrau As String
            Get
                Return mOrdemGrau
            End Get
        End Property

        Public ReadOnly Property CR_DescricaoGrau As String
            Get
                Return mDescricaoGrau
            End Get
        End Property

        ' True when a connection object was handed over; it need not be open yet (the session
        ' opens it at login, after this call).
        Public Function CR_Inicializa() As Boolean
            Return CR_BDConexao IsNot Nothing
        End Function

        ' Shows the factors of CR_CodGrupoFator with their degrees. 0 = a row was chosen,
        ' 1 = closed without a choice, -1 = the database could not be read (message shown).
        Public Function CR_Exibe() As Short
            mCodFator = ""
            mDenominacaoFator = ""
            mOrdemGrau = ""
            mDescricaoGrau = ""

            Dim linhas As New List(Of String())
            Dim nomeGrupo As String = ""
            Try
                Dim cnx As OdbcConnection = Conexao()
                Using cmd As New OdbcCommand("SELECT DenominacaoGrupo FROM CAD_GRUPO_FATOR WHERE CodGrupoFator = ?", cnx)
                    cmd.Parameters.AddWithValue("p1", If(CR_CodGrupoFator, "").Trim())
                    Dim v As Object = cmd.ExecuteScalar()
                    If v IsNot Nothing AndAlso Not IsDBNull(v) Then nomeGrupo = CStr(v)
                End Using
                Using cmd As New OdbcCommand("SELECT F.CodFator, F.Denominacao, G.OrdemGrau, G.Descricao" &
                        " FROM CAD_FATOR F LEFT JOIN CAD_GRAU_FATOR G" &
                        " ON G.CodGrupoFator = F.CodGrupoFator AND G.CodFator = F.CodFator" &
                        " WHERE F.CodGrupoFator = ? ORDER BY F.CodFator, G.OrdemGrau", cnx)
                    cmd.Parameters.AddWithValue("p1", If(CR_CodGrupoFator, "").Trim())
                    Using rd As OdbcDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            linhas.Add(New String() {Texto(rd(0)), Texto(rd(1)), Texto(rd(2)), Texto(rd(3))})
                        End While
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fatores", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End Try

            Using frm As New Form()
                frm.Name = "frmFatores"
                frm.Text = "Fatores de Perfil"
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.MinimizeBox = False
                frm.MaximizeBox = False
                frm.ShowInTaskbar = False
                frm.ClientSize = New Size(620, 380)

                Dim lbl As New Label()
                lbl.Name = "lblGrupo"
                lbl.AutoSize = False
                lbl.SetBounds(8, 8, 604, 20)
                lbl.Text = "Grupo: " & CR_CodGrupoFator & " - " & nomeGrupo
                lbl.Visible = CR_MostraTitulo

                Dim lv As New ListView()
                lv.Name = "lvFatores"
                lv.View = View.Details
                lv.FullRowSelect = True
                lv.HideSelection = False
                lv.MultiSelect = False
                lv.SetBounds(8, If(CR_MostraTitulo, 32, 8), 604, If(CR_MostraTitulo, 300, 324))
                lv.Columns.Add("Fator", 70)
                lv.Columns.Add("Denominação", 210)
                lv.Columns.Add("Grau", 50)
                lv.Columns.Add("Descrição do Grau", 250)
                For Each l As String() In linhas
                    lv.Items.Add(New ListViewItem(l))
                Next
                If lv.Items.Count > 0 Then lv.Items(0).Selected = True

                Dim ok As New Button()
                ok.Name = "cmdOK"
                ok.Text = "OK"
                ok.SetBounds(436, 342, 84, 28)
                ok.DialogResult = DialogResult.OK

                Dim cancela As New Button()
                cancela.Name = "cmdCancela"
                cancela.Text = "Cancelar"
                cancela.SetBounds(528, 342, 84, 28)
                cancela.DialogResult = DialogResult.Cancel

                AddHandler lv.DoubleClick, Sub()
                                              If lv.SelectedItems.Count > 0 Then frm.DialogResult = DialogResult.OK
                                          End Sub

                frm.Controls.AddRange(New Control() {lbl, lv, ok, cancela})
                frm.AcceptButton = ok
                frm.CancelButton = cancela

                If frm.ShowDialog() = DialogResult.OK AndAlso lv.SelectedItems.Count > 0 Then
                    Dim it As ListViewItem = lv.SelectedItems(0)
                    mCodFator = it.SubItems(0).Text
                    mDenominacaoFator = it.SubItems(1).Text
                    mOrdemGrau = it.SubItems(2).Text
                    mDescricaoGrau = it.SubItems(3).Text
                    Return 0
                End If
            End Using
            Return 1
        End Function

        ' Looks up degree nroGrau of factor codFator in group CR_CodGrupoFator; True when found
        ' (its text is then in CR_DescricaoGrau).
        Public Function CR_GetGrau(codFator As String, nroGrau As Short) As Boolean
            mDescricaoGrau = ""
            Try
                Using cmd As New OdbcCommand("SELECT Descricao FROM CAD_GRAU_FATOR" &
                        " WHERE CodGrupoFator = ? AND CodFator = ? AND OrdemGrau = ?", Conexao())
                    cmd.Parameters.AddWithValue("p1", If(CR_CodGrupoFator, "").Trim())
                    cmd.Parameters.AddWithValue("p2", If(codFator, "").Trim())
                    cmd.Parameters.AddWithValue("p3", CInt(nroGrau))
                    Dim v As Object = cmd.ExecuteScalar()
                    If v Is Nothing Then Return False
                    mDescricaoGrau = Texto(v)
                    Return True
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Function Conexao() As OdbcConnection
            Dim cnx As ADODB.Connection = If(CR_BDConexao, CRLib80.CR_Conexao.BD)
            If cnx Is Nothing OrElse cnx.OdbcConnection Is Nothing Then
                Throw New InvalidOperationException("A conexão com o banco de dados não está aberta.")
            End If
            Return cnx.OdbcConnection
        End Function

        Private Shared Function Texto(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return CStr(v).Trim()
        End Function

    End Class

End Namespace
