''' <summary>
''' Test helper: while a test's call runs a modal loop (a dialog of the program), a WinForms timer
''' answers the dialogs it finds open, the way a user would. Actions run through BeginInvoke,
''' because on Mono a timer does not tick again while its own Tick handler runs.
''' </summary>
Friend NotInheritable Class UiDriver
    Implements IDisposable

    Private WithEvents Relogio As New Timer With {.Interval = 100}
    Private ReadOnly Acoes As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Atendidos As New HashSet(Of Form)
    Private ReadOnly UltimaAcao As New Dictionary(Of Form, Date)

    ''' <summary>Titles of the message boxes answered so far.</summary>
    Public ReadOnly Mensagens As New List(Of String)

    ''' <summary>Button text clicked in a message box ("Yes", "No", "OK"...); OK/Yes by default.</summary>
    Public RespostaMensagem As String = "Yes"

    Public Sub New()
        Relogio.Start()
    End Sub

    ''' <summary>
    ''' Runs acao on the form named nome (or, for a form with no name such as a file dialog, titled
    ''' nome) when it shows, and again each second it stays open.
    ''' </summary>
    Public Sub Responde(nome As String, acao As Action(Of Form))
        Acoes(nome) = acao
    End Sub

    Public Shared Function Campo(f As Form, nome As String) As Control
        Return f.Controls.Find(nome, True)(0)
    End Function

    ''' <summary>Runs a form's (or control's) private handler, as the user's click does.</summary>
    Public Shared Sub Clique(f As Object, metodo As String, ParamArray args() As Object)
        f.GetType().GetMethod(metodo, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(f, args)
    End Sub

    Public Shared Sub Clica(f As Form, nome As String)
        Dim b = CType(Campo(f, nome), Button)
        f.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
    End Sub

    ''' <summary>Fills the login dialog of CRLgnMgr80 and presses OK.</summary>
    Public Shared Function Login(usuario As String, senha As String) As Action(Of Form)
        Return Sub(f)
                   Campo(f, "txtUsuario").Text = usuario
                   Campo(f, "txtSenha").Text = senha
                   Clica(f, "cmdOK")
               End Sub
    End Function

    Private Sub Relogio_Tick(sender As Object, e As EventArgs) Handles Relogio.Tick
        Atendidos.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
        Dim abertos = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList()
        Dim caixas = abertos.Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
        For Each f In caixas
            If Atendidos.Contains(f) Then Continue For
            Atendidos.Add(f)
            Mensagens.Add(f.Text)
            Dim botoes = f.Controls.OfType(Of Button)().ToList()
            Dim b = If(botoes.FirstOrDefault(Function(x) x.Text = RespostaMensagem), botoes.First())
            f.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
        Next
        If caixas.Count > 0 Then Exit Sub
        For Each f In abertos
            Dim chave = If(f.Name = "", f.Text, f.Name)
            If Not Acoes.ContainsKey(chave) Then Continue For
            If UltimaAcao.ContainsKey(f) AndAlso (Now - UltimaAcao(f)).TotalSeconds < 1 Then Continue For
            UltimaAcao(f) = Now
            Acoes(chave)(f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Relogio.Stop()
        Relogio.Dispose()
    End Sub
End Class
