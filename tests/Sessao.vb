Imports Microsoft.Win32

''' <summary>
''' Test helper: starts the main window as the program does (login through the login dialog),
''' chooses a company, closes it; and runs test SQL on the database.
''' </summary>
Friend Module Sessao

    Public Function Inicia(ui As UiDriver, usuario As String, senha As String, Optional empresa As String = "01 - Empresa Teste") As Curric.MDICurriculo
        EsqueceUltimaEmpresa()
        ' A new process of the program starts with an unopened session connection.
        CR77LibLogin.HSIS.BDConexao = New ADODB.Connection
        ui.Responde("frmLogin", UiDriver.Login(usuario, senha))
        Dim mdi = Curric.My.MyProject.Forms.MDICurriculo
        mdi.Show()
        Application.DoEvents()
        If empresa <> "" Then
            mdi.cbEmpresa.SelectedIndex = mdi.cbEmpresa.FindStringExact(empresa)
            Application.DoEvents()
        End If
        Return mdi
    End Function

    ''' <summary>Opens the résumé window from Currículos (0 Colaboradores, 2 Candidatos) and loads a matrícula.</summary>
    Public Function AbreCurriculo(mdi As Curric.MDICurriculo, opcao As Integer, matricula As String) As Curric.f77CurriculoNovo
        mdi.mnuCurOpc(opcao).PerformClick()
        Dim cv = Curric.My.MyProject.Forms.f77CurriculoNovo
        UiDriver.Campo(cv, "txtMatricula").Text = matricula
        UiDriver.Clique(cv.CRMATR1, "ProcuraDigitada")
        Return cv
    End Function

    ''' <summary>Arquivo > Sair, answering Yes to the confirmation.</summary>
    Public Sub Encerra(ui As UiDriver, mdi As Curric.MDICurriculo)
        ui.RespostaMensagem = "Yes"
        mdi.mnuArqOpc(6).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Runs Application.DoEvents until the condition holds or the seconds run out.</summary>
    Public Function Espera(condicao As Func(Of Boolean), Optional segundos As Integer = 10) As Boolean
        Dim limite = Now.AddSeconds(segundos)
        Do Until condicao() OrElse Now > limite
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return condicao()
    End Function

    ''' <summary>Removes the last company choice the main window keeps in the registry.</summary>
    Public Sub EsqueceUltimaEmpresa()
        Using sw = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
            If sw Is Nothing Then Exit Sub
            For Each pasta In sw.GetSubKeyNames()
                sw.DeleteSubKeyTree(pasta & "\777\UltimaSelecao", False)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Opens the session connection the way the program's start does (HSIS.BDConexao, then
    ''' CRLib80.CR_Conexao), for tests that use data classes without the main window.
    ''' </summary>
    Public Sub AbreConexao()
        If CR77LibLogin.HSIS.BDConexao IsNot Nothing AndAlso CR77LibLogin.HSIS.BDConexao.State <> 0 Then Exit Sub
        Dim cnx As New ADODB.Connection
        cnx.Open("DSN=CURRIC;UID=curric;PWD=curric")
        CR77LibLogin.HSIS.BDConexao = cnx
        CR77LibLogin.HSIS.BDClasse = 2
        CRLib80.CR_Conexao.BD = cnx
        CRLib80.CR_Conexao.Classe = 2
    End Sub

    Public Sub Executa(sql As String)
        Using cnx As New Data.Odbc.OdbcConnection("DSN=CURRIC;UID=curric;PWD=curric")
            cnx.Open()
            Using cmd As New Data.Odbc.OdbcCommand(sql, cnx)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Valor(sql As String) As Object
        Using cnx As New Data.Odbc.OdbcConnection("DSN=CURRIC;UID=curric;PWD=curric")
            cnx.Open()
            Using cmd As New Data.Odbc.OdbcCommand(sql, cnx)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Module
