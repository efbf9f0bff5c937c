' Stand-in for the component CRSelFilial80 (control CRFILIAL, the branch selector), rebuilt from
' its callers in src.
'
' CR_Carrega() fills the combo (ComboBox "cboFilial") with the branches of CR_CodEmpresa from
' FILIAL (filCodEmpresa, filNroFilial, filNome), optionally headed by a "select" entry
' (CR_IncluiMsgSelecao) and an "all branches" entry (CR_IncluiTODAS). A user of level <> 0 whose
' CR_TipoRestricao is 2 sees only the branches listed for CR_UsrNome in SIS_USUARIO_FILIAL.
' Choosing an entry raises Resposta(True) (CR_NroFilial = the branch, 0 for "all") or
' Resposta(False) for the "select" entry; database failures raise Erro(...).
Imports System.ComponentModel
Imports System.Data.Odbc

Namespace CRSelFilial80

    ' How the list is loaded; every mode the program uses loads the branches of CR_CodEmpresa.
    Public Enum crEnumFilialModoCarga
        CR_FILTRAR_POR_EMPRESA = 1
        CR_ModoConjunto = 1
        FILIAL_MODOCARGA_AUTOMATICO = 1
        CR_Carrega_Angiliado = 1
    End Enum

    Public Class CRFILIAL
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short)
        Public Event Resposta(ByVal pModo As Boolean)

        Public Property CR_DBClasse As Short = 2
        Public Property CR_DBConexao As ADODB.Connection
        Public Property CR_CodEmpresa As String = ""
        Public Property CR_IncluiMsgSelecao As Boolean
        Public Property CR_IncluiTODAS As Boolean
        Public Property CR_ModoDeCarga As crEnumFilialModoCarga = crEnumFilialModoCarga.CR_FILTRAR_POR_EMPRESA
        Public Property CR_UsrNivel As Short
        Public Property CR_UsrNome As String = ""
        Public Property CR_TipoRestricao As Short
        ''' <summary>
        ''' AutoRedraw is only stored here and nothing reads it, so setting it changes no drawing.
        ''' In a VB6 UserControl, True makes graphics drawn on the control persist in a backing
        ''' image.
        ''' </summary>
        Public Property AutoRedraw As Boolean

        Private Const MSG_SELECAO As Short = -1
        Private ReadOnly lbl As New Label()
        Private ReadOnly cbo As New ComboBox()
        Private ReadOnly mNros As New List(Of Short)
        Private mNroFilial As Short
        Private mCarregando As Boolean

        Public Sub New()
            lbl.Name = "lblFilial"
            lbl.Text = "Filial:"
            lbl.AutoSize = True
            lbl.Location = New Point(0, 4)
            cbo.Name = "cboFilial"
            cbo.DropDownStyle = ComboBoxStyle.DropDownList
            cbo.Location = New Point(45, 0)
            cbo.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            Controls.Add(lbl)
            Controls.Add(cbo)
            MinimumSize = New Size(150, 23)
            Size = New Size(365, 24)
            cbo.Width = Width - cbo.Left
            AddHandler cbo.SelectedIndexChanged, AddressOf cbo_SelectedIndexChanged
        End Sub

        ''' <summary>Branch chosen (0 = all branches or none).</summary>
        Public ReadOnly Property CR_NroFilial As Short
            Get
                Return mNroFilial
            End Get
        End Property

        ''' <summary>Loads the branches and selects the first entry.</summary>
        Public Sub CR_Carrega()
            mCarregando = True
            cbo.Items.Clear()
            mNros.Clear()
            mNroFilial = 0
            Try
                If CR_IncluiMsgSelecao Then
                    cbo.Items.Add("<Selecione a filial>")
                    mNros.Add(MSG_SELECAO)
                End If
                If CR_IncluiTODAS Then
                    cbo.Items.Add("<Todas as filiais>")
                    mNros.Add(0)
                End If
                Dim cnx As ADODB.Connection = If(CR_DBConexao, CRLib80.CR_Conexao.BD)
                If cnx Is Nothing OrElse cnx.OdbcConnection Is Nothing Then
                    Throw New InvalidOperationException("Não há conexão com o banco de dados.")
                End If
                Using cmd As New OdbcCommand("SELECT filNroFilial, filNome FROM FILIAL WHERE filCodEmpresa = ?", cnx.OdbcConnection)
                    cmd.Parameters.AddWithValue("@p1", CR_CodEmpresa & "")
                    If CR_UsrNivel <> 0 AndAlso CR_TipoRestricao = 2 Then
                        cmd.CommandText &= " AND filNroFilial IN (SELECT NroFilial FROM SIS_USUARIO_FILIAL WHERE CodUsuario = ? AND CodEmpresa = ?)"
                        cmd.Parameters.AddWithValue("@p2", CR_UsrNome & "")
                        cmd.Parameters.AddWithValue("@p3", CR_CodEmpresa & "")
                    End If
                    cmd.CommandText &= " ORDER BY filNroFilial"
                    Using rd As OdbcDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            Dim nro As Short = Convert.ToInt16(rd.GetValue(0))
                            cbo.Items.Add(nro.ToString() & " - " & Convert.ToString(rd.GetValue(1)).Trim())
                            mNros.Add(nro)
                        End While
                    End Using
                End Using
            Catch ex As Exception
                mCarregando = False
                Dim cod As Integer = 0
                Dim oex As OdbcException = TryCast(ex, OdbcException)
                If oex IsNot Nothing AndAlso oex.Errors.Count > 0 Then cod = oex.Errors(0).NativeError
                RaiseEvent Erro(cod, ex.Message, "CRFILIAL.CR_Carrega", 1)
                Exit Sub
            End Try
            mCarregando = False
            If cbo.Items.Count > 0 Then
                cbo.SelectedIndex = 0
            Else
                RaiseEvent Resposta(False)
            End If
        End Sub

        Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs)
            If mCarregando OrElse cbo.SelectedIndex < 0 Then Exit Sub
            Dim nro As Short = mNros(cbo.SelectedIndex)
            If nro = MSG_SELECAO Then
                mNroFilial = 0
                RaiseEvent Resposta(False)
            Else
                mNroFilial = nro
                RaiseEvent Resposta(True)
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If cbo IsNot Nothing Then cbo.Width = Math.Max(40, Width - cbo.Left)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
