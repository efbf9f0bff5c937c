<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The start: log-in, main window load chain, company list; the login's refusal.</summary>
Public Class StartTests

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
    End Sub

    <Fact>
    Public Sub StartChain_LogsIn_LoadsMainWindow_ListsCompanies_AndExits()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin", empresa:="")

            Assert.True(mdi.Visible)
            Assert.Equal("ADMIN", CR77LibLogin.HSIS.UsrNome)
            Assert.Contains("01 - Empresa Teste", mdi.cbEmpresa.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            Assert.Equal("CURRIC (ADMIN)", mdi.stBar.Panels(1).Text)
            Assert.Equal("Versão: 800.01", mdi.stBar.Panels(4).Text)
            Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
            ' Menus stay disabled until a company is chosen.
            Assert.False(mdi.mnuCurric.Enabled)
            Assert.True(mdi.mnuArqOpc(6).Enabled)

            ' Arquivo > Sair asks for confirmation; Yes closes the main window.
            Sessao.Encerra(ui, mdi)
            Assert.Contains("Encerramento", ui.Mensagens)
            Assert.False(mdi.Visible)
            Assert.True(CInt(Sessao.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE CodUsuario = 'ADMIN' AND Descricao = 'Saída do Módulo'")) >= 1)
        End Using
    End Sub

    <Fact>
    Public Sub Login_RefusesWrongPassword()
        Using ui As New UiDriver()
            ui.Responde("frmLogin", UiDriver.Login("ADMIN", "errada"))
            ui.RespostaMensagem = "OK"

            Assert.False(CR77Lib.CR_f77Inicializa(0, "", 0))
            ' One refusal per try, then the "no more tries" message.
            Assert.True(ui.Mensagens.Count >= 3)
        End Using
    End Sub

End Class
