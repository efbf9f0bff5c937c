' Stand-in for the component CRTPes80 (control CRTPES, the person-type selector), rebuilt from its
' callers in src.
'
' CR_Carrega() fills the combo (ComboBox "cboTipoPessoa") from TIPO_PESSOA, optionally headed by
' a "select" entry (CR_IncluiMsgSelecao) and an "all types" entry (CR_IncluiTODAS), and selects
' CR_CodTpPessoaDefault (or the first entry). Choosing a type raises Resposta(True) with
' CR_CodTipoPessoa, CR_CodAgrupMatr, CR_PessoaFisica (tppTipoFisJur = 1) and CR_CadastroNormal
' (tppPesFisCadastro = 1) set; the "select" entry raises Resposta(False). Database failures
' raise Erro(...).
Imports System.ComponentModel
Imports System.Data.Odbc

Namespace CRTPes80

    ' How the list is loaded (person types have no company: all of them are listed).
    Public Enum crEnumTPESModoCarga
        CR_FILTRAR_POR_EMPRESA = 1
    End Enum

    Public Class CRTPES
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short)
        Public Event Resposta(ByVal pModo As Boolean)

        Public Property CR_DBClasse As Short = 2
        Public Property CR_DBConexao As ADODB.Connection
        Public Property CR_IncluiMsgSelecao As Boolean
        Public Property CR_IncluiTODAS As Boolean
        Public Property CR_ModoDeCarga As crEnumTPESModoCarga = crEnumTPESModoCarga.CR_FILTRAR_POR_EMPRESA
        Public Property CR_CodTpPessoaDefault As String = ""

        Private Class TipoPessoa
            Public Codigo As String
            Public AgrupMatr As String
            Public Fisica As Boolean
            Public Normal As Boolean
            Public Selecao As Boolean
        End Class

        Private ReadOnly lbl As New Label()
        Private ReadOnly cbo As New ComboBox()
        Private ReadOnly mTipos As New List(Of TipoPessoa)
        Private mAtual As New TipoPessoa With {.Codigo = "", .AgrupMatr = ""}
        Private mCarregando As Boolean

        Public Sub New()
            lbl.Name = "lblTipoPessoa"
            lbl.Text = "Tipo de pessoa:"
            lbl.AutoSize = True
            lbl.Location = New Point(0, 4)
            cbo.Name = "cboTipoPessoa"
            cbo.DropDownStyle = ComboBoxStyle.DropDownList
            cbo.Location = New Point(90, 0)
            cbo.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            Controls.Add(lbl)
            Controls.Add(cbo)
            MinimumSize = New Size(150, 23)
            Size = New Size(365, 24)
            cbo.Width = Width - cbo.Left
            AddHandler cbo.SelectedIndexChanged, AddressOf cbo_SelectedIndexChanged
        End Sub

        ''' <summary>Code of the chosen type; setting it selects that type when it is listed.</summary>
        Public Property CR_CodTipoPessoa As String
            Get
                Return mAtual.Codigo
            End Get
            Set(value As String)
                value = If(value, "")
                For i As Integer = 0 To mTipos.Count - 1
                    If Not mTipos(i).Selecao AndAlso String.Equals(mTipos(i).Codigo, value.Trim(), StringComparison.OrdinalIgnoreCase) Then
                        cbo.SelectedIndex = i
                        Exit Property
                    End If
                Next
                If mTipos.Count = 0 Then mAtual = New TipoPessoa With {.Codigo = value, .AgrupMatr = ""}
            End Set
        End Property

        Public ReadOnly Property CR_CodAgrupMatr As String
            Get
                Return mAtual.AgrupMatr
            End Get
        End Property

        Public ReadOnly Property CR_PessoaFisica As Boolean
            Get
                Return mAtual.Fisica
            End Get
        End Property

        Public ReadOnly Property CR_CadastroNormal As Boolean
            Get
                Return mAtual.Normal
            End Get
        End Property

        ''' <summary>Loads the person types and selects the default one.</summary>
        Public Sub CR_Carrega()
            mCarregando = True
            cbo.Items.Clear()
            mTipos.Clear()
            mAtual = New TipoPessoa With {.Codigo = "", .AgrupMatr = ""}
            Try
                If CR_IncluiMsgSelecao Then
                    cbo.Items.Add("<Selecione o tipo de pessoa>")
                    mTipos.Add(New TipoPessoa With {.Codigo = "", .AgrupMatr = "", .Selecao = True})
                End If
                If CR_IncluiTODAS Then
                    cbo.Items.Add("<Todos os tipos>")
                    mTipos.Add(New TipoPessoa With {.Codigo = "", .AgrupMatr = "", .Fisica = True, .Normal = True})
                End If
                Dim cnx As ADODB.Connection = If(CR_DBConexao, CRLib80.CR_Conexao.BD)
                If cnx Is Nothing OrElse cnx.OdbcConnection Is Nothing Then
                    Throw New InvalidOperationException("Não há conexão com o banco de dados.")
                End If
                Using cmd As New OdbcCommand("SELECT tppCodTipoPessoa, tppDenominacao, tppTipoFisJur, tppPesFisCadastro, tppCodAgrupMatr FROM TIPO_PESSOA ORDER BY tppCodTipoPessoa", cnx.OdbcConnection)
                    Using rd As OdbcDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            Dim t As New TipoPessoa()
                            t.Codigo = Valor(rd, 0)
                            t.Fisica = (Valor(rd, 2) = "1")
                            t.Normal = (Valor(rd, 3) = "1")
                            t.AgrupMatr = Valor(rd, 4)
                            cbo.Items.Add(t.Codigo & " - " & Valor(rd, 1))
                            mTipos.Add(t)
                        End While
                    End Using
                End Using
            Catch ex As Exception
                mCarregando = False
                Dim cod As Integer = 0
                Dim oex As OdbcException = TryCast(ex, OdbcException)
                If oex IsNot Nothing AndAlso oex.Errors.Count > 0 Then cod = oex.Errors(0).NativeError
                RaiseEvent Erro(cod, ex.Message, "CRTPES.CR_Carrega", 1)
                Exit Sub
            End Try
            mCarregando = False
            Dim escolhido As Integer = If(mTipos.Count > 0, 0, -1)
            Dim padrao As String = Trim(CR_CodTpPessoaDefault & "")
            If padrao <> "" Then
                For i As Integer = 0 To mTipos.Count - 1
                    If Not mTipos(i).Selecao AndAlso String.Equals(mTipos(i).Codigo, padrao, StringComparison.OrdinalIgnoreCase) Then
                        escolhido = i
                        Exit For
                    End If
                Next
            End If
            If escolhido >= 0 Then
                cbo.SelectedIndex = escolhido
            Else
                RaiseEvent Resposta(False)
            End If
        End Sub

        Private Shared Function Valor(rd As OdbcDataReader, i As Integer) As String
            If rd.IsDBNull(i) Then Return ""
            Return Convert.ToString(rd.GetValue(i), Globalization.CultureInfo.InvariantCulture).Trim()
        End Function

        Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs)
            If mCarregando OrElse cbo.SelectedIndex < 0 Then Exit Sub
            Dim t As TipoPessoa = mTipos(cbo.SelectedIndex)
            If t.Selecao Then
                mAtual = New TipoPessoa With {.Codigo = "", .AgrupMatr = ""}
                RaiseEvent Resposta(False)
            Else
                mAtual = t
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
