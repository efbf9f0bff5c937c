' Stand-in for the component CRSelMat80 (control CRMATR, the person/registration picker), rebuilt
' from its callers in src.
'
' The program's module CRLibMatric configures it (CR_Candidato, CR_Cadastro, CR_PermiteSelecao,
' CR_Pessoa, CR_Situacao, CR_TituloQuadro, CR_CodEmpresa, CR_DBConexao, CR_DBClasse) and calls
' CR_Inicializa(). The user types a registration number in TextBox "txtMatricula" (Enter or
' leaving the box looks it up) or picks a person with Button "cmdLista" ("...", a modal list
' "frmPickList"). People are the rows of MATRICULA_EXTERNA of CR_CodEmpresa with
' mteCandidato = CR_Candidato (CR_Situacao 1 = not terminated only, 2 = terminated only; the name
' is mteNomeExtenso). A person found raises Resposta(True) with CR_oCodPessoa, CR_oMatricula,
' CR_oCodAgrupMatr, CR_oNroFilial, CR_oNomePessoa set; a number not found (or cleared) raises
' Resposta(False). Database failures raise Erro(...).
Imports System.ComponentModel
Imports System.Data.Odbc

Namespace CRSelMat80

    Public Class CRMATR
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)
        Public Event Resposta(ByVal Status As Boolean)

        Public Property CR_Candidato As Short
        Public Property CR_Cadastro As Short
        Public Property CR_PermiteSelecao As Boolean = True
        Public Property CR_Pessoa As Integer
        Public Property CR_Situacao As Short
        Public Property CR_TituloQuadro As String = ""
        Public Property CR_CodEmpresa As String = ""
        Public Property CR_DBConexao As ADODB.Connection
        Public Property CR_DBClasse As Short = 2
        ''' <summary>
        ''' BackStyle is only stored here and never applied, so the control always paints its own
        ''' background. In a VB6 UserControl, the transparent value lets the container show through
        ''' the control's background.
        ''' </summary>
        Public Property BackStyle As VBLibrary.VB6BackStyleConstants
        ''' <summary>
        ''' ScaleMode is only stored here and never applied, so every position and size in this
        ''' control stays in pixels whatever it holds. In a VB6 UserControl, it sets the coordinate
        ''' unit used by the control's graphics methods and its Scale properties.
        ''' </summary>
        Public Property ScaleMode As VBLibrary.VBRUN.ScaleModeConstants

        Private mCodPessoa As Integer
        Private mMatricula As Integer
        Private mCodAgrupMatr As String = ""
        Private mNroFilial As Short
        Private mNome As String = ""
        Private mTextoValidado As String = ""

        Private ReadOnly fra As New GroupBox()
        Private ReadOnly lblMatricula As New Label()
        Private ReadOnly txtMatricula As New TextBox()
        Private ReadOnly cmdLista As New Button()
        Private ReadOnly lblNome As New Label()

        Private Const CAMPOS As String = "SELECT mteCodPessoa, mteNroMatrExterno, mteCodAgrupMatr, mteNroFilial, mteNomeExtenso FROM MATRICULA_EXTERNA"

        Public Sub New()
            fra.Name = "fraMatricula"
            fra.Text = "Colaborador"
            fra.Dock = DockStyle.Fill
            lblMatricula.Name = "lblMatricula"
            lblMatricula.Text = "Matrícula:"
            lblMatricula.AutoSize = True
            lblMatricula.Location = New Point(10, 25)
            txtMatricula.Name = "txtMatricula"
            txtMatricula.Location = New Point(75, 22)
            txtMatricula.Width = 90
            txtMatricula.MaxLength = 10
            cmdLista.Name = "cmdLista"
            cmdLista.Text = "..."
            cmdLista.Location = New Point(170, 21)
            cmdLista.Size = New Size(28, 22)
            lblNome.Name = "lblNome"
            lblNome.AutoSize = False
            lblNome.Location = New Point(10, 50)
            lblNome.Size = New Size(380, 18)
            fra.Controls.AddRange(New Control() {lblMatricula, txtMatricula, cmdLista, lblNome})
            Controls.Add(fra)
            MinimumSize = New Size(414, 76)
            Size = New Size(414, 76)
            AddHandler txtMatricula.KeyDown, AddressOf txtMatricula_KeyDown
            AddHandler txtMatricula.KeyPress, AddressOf txtMatricula_KeyPress
            AddHandler txtMatricula.Leave, Sub() ProcuraDigitada()
            AddHandler cmdLista.Click, AddressOf cmdLista_Click
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If lblNome IsNot Nothing Then lblNome.Width = Math.Max(50, Width - 24)
        End Sub

        Public ReadOnly Property CR_oCodPessoa As Integer
            Get
                Return mCodPessoa
            End Get
        End Property

        Public ReadOnly Property CR_oMatricula As Integer
            Get
                Return mMatricula
            End Get
        End Property

        Public ReadOnly Property CR_oCodAgrupMatr As String
            Get
                Return mCodAgrupMatr
            End Get
        End Property

        Public ReadOnly Property CR_oNroFilial As Short
            Get
                Return mNroFilial
            End Get
        End Property

        Public ReadOnly Property CR_oNomePessoa As String
            Get
                Return mNome
            End Get
        End Property

        ''' <summary>Applies the settings and clears the choice; with CR_Pessoa > 0 that person is
        ''' looked up at once. False (after Erro) when there is no connection or no company.</summary>
        Public Function CR_Inicializa() As Boolean
            CR_Reset()
            If Trim(CR_TituloQuadro & "") <> "" Then
                fra.Text = CR_TituloQuadro
            Else
                fra.Text = If(CR_Candidato = 0, "Colaborador", "Candidato")
            End If
            lblMatricula.Text = If(CR_Candidato = 0, "Matrícula:", "Registro:")
            cmdLista.Enabled = CR_PermiteSelecao
            Dim cnx As ADODB.Connection = Conexao()
            If cnx Is Nothing OrElse cnx.OdbcConnection Is Nothing OrElse cnx.OdbcConnection.State <> ConnectionState.Open Then
                RaiseEvent Erro(0, "Não há conexão com o banco de dados.", "CRMATR.CR_Inicializa", 1)
                Return False
            End If
            If Trim(CR_CodEmpresa & "") = "" Then
                RaiseEvent Erro(0, "Empresa não informada.", "CRMATR.CR_Inicializa", 1)
                Return False
            End If
            If CR_Pessoa > 0 Then
                Dim linhas As List(Of String()) = Nothing
                If Consulta(" AND mteCodPessoa = ?", CR_Pessoa, linhas) AndAlso linhas.Count > 0 Then
                    Escolhe(linhas(0))
                End If
            End If
            Return True
        End Function

        ''' <summary>Clears the typed number and the chosen person (no event).</summary>
        Public Sub CR_Reset()
            mCodPessoa = 0
            mMatricula = 0
            mCodAgrupMatr = ""
            mNroFilial = 0
            mNome = ""
            txtMatricula.Text = ""
            mTextoValidado = ""
            lblNome.Text = ""
        End Sub

        Private Function Conexao() As ADODB.Connection
            Return If(CR_DBConexao, CRLib80.CR_Conexao.BD)
        End Function

        ' Rows of the company and population with an extra condition (one ? parameter or none).
        Private Function Consulta(condicao As String, valor As Object, ByRef linhas As List(Of String())) As Boolean
            Try
                Dim cmd As New OdbcCommand(CAMPOS & " WHERE mteCodEmpresa = ? AND mteCandidato = ?")
                cmd.Parameters.AddWithValue("@emp", CR_CodEmpresa & "")
                cmd.Parameters.AddWithValue("@cand", CInt(CR_Candidato))
                If CR_Situacao = 1 Then
                    cmd.CommandText &= " AND (mteUltSituacao IS NULL OR mteUltSituacao <> '3')"
                ElseIf CR_Situacao = 2 Then
                    cmd.CommandText &= " AND mteUltSituacao = '3'"
                End If
                If condicao <> "" Then
                    cmd.CommandText &= condicao
                    cmd.Parameters.AddWithValue("@val", valor)
                End If
                cmd.CommandText &= " ORDER BY mteNomeExtenso, mteNroMatrExterno"
                linhas = CRPLst80.PL.LeLinhas(Conexao(), cmd, 5)
                Return True
            Catch ex As Exception
                Dim cod As Integer = 0
                Dim oex As OdbcException = TryCast(ex, OdbcException)
                If oex IsNot Nothing AndAlso oex.Errors.Count > 0 Then cod = oex.Errors(0).NativeError
                RaiseEvent Erro(cod, ex.Message, "CRMATR", 1)
                Return False
            End Try
        End Function

        ' Row: mteCodPessoa, mteNroMatrExterno, mteCodAgrupMatr, mteNroFilial, mteNomeExtenso.
        Private Sub Escolhe(l As String())
            mCodPessoa = CInt(Val(l(0)))
            mMatricula = CInt(Val(l(1)))
            mCodAgrupMatr = l(2)
            mNroFilial = CShort(Val(l(3)))
            mNome = l(4)
            txtMatricula.Text = l(1)
            mTextoValidado = txtMatricula.Text
            lblNome.Text = mNome
            RaiseEvent Resposta(True)
        End Sub

        Private Sub Limpa()
            Dim tinha As Boolean = (mCodPessoa <> 0)
            Dim texto As String = txtMatricula.Text
            CR_Reset()
            txtMatricula.Text = texto
            mTextoValidado = texto
            If tinha OrElse texto.Trim() <> "" Then RaiseEvent Resposta(False)
        End Sub

        ' Looks up the typed number (once per change of the text).
        Private Sub ProcuraDigitada()
            Dim texto As String = txtMatricula.Text.Trim()
            If texto = mTextoValidado.Trim() Then Exit Sub
            If texto = "" Then
                Limpa()
                Exit Sub
            End If
            Dim nro As Integer
            If Not Integer.TryParse(texto, nro) Then
                Limpa()
                lblNome.Text = "Matrícula inválida"
                Exit Sub
            End If
            Dim linhas As List(Of String()) = Nothing
            If Not Consulta(" AND mteNroMatrExterno = ?", nro, linhas) Then Exit Sub
            If linhas.Count = 1 Then
                Escolhe(linhas(0))
            ElseIf linhas.Count > 1 Then
                ' The same number in several branches/groups: the user chooses one.
                Dim l As String() = Lista(linhas)
                If l IsNot Nothing Then Escolhe(l)
            Else
                Limpa()
                lblNome.Text = "Matrícula não encontrada"
            End If
        End Sub

        ' Modal list of people: columns Matrícula, Nome, Filial, Agrupamento.
        Private Function Lista(linhas As List(Of String())) As String()
            Dim vis As New List(Of String())
            For Each l As String() In linhas
                vis.Add(New String() {l(1), l(4), l(3), l(2), l(0)})
            Next
            Dim cols As New List(Of String) From {"Matrícula", "Nome", "Filial", "Agrupamento"}
            Using dlg As New CRPLst80.ListaDialogo(fra.Text, cols, vis, False)
                If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Return Nothing
                Dim e As String() = dlg.Escolhida
                Return New String() {e(4), e(0), e(3), e(2), e(1)}
            End Using
        End Function

        Private Sub cmdLista_Click(sender As Object, e As EventArgs)
            Dim linhas As List(Of String()) = Nothing
            If Not Consulta("", Nothing, linhas) Then Exit Sub
            Dim l As String() = Lista(linhas)
            If l IsNot Nothing Then Escolhe(l)
        End Sub

        Private Sub txtMatricula_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ProcuraDigitada()
            ElseIf e.KeyCode = Keys.F4 AndAlso cmdLista.Enabled Then
                cmdLista_Click(cmdLista, EventArgs.Empty)
            End If
        End Sub

        Private Sub txtMatricula_KeyPress(sender As Object, e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
