' Stand-in for the screen-recorder program (GravadorTela.exe) that the program starts from its own
' folder. Records nothing: a plain window that says screen recording is not available here.
Option Strict Off
Option Explicit On

Public Class GravadorTela
    Inherits Form

    Private lblMensagem As New Label()
    Private WithEvents cmdFecha As New Button()

    <STAThread()>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New GravadorTela())
    End Sub

    Public Sub New()
        Text = "Gravador de Tela"
        Name = "frmGravadorTela"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        ClientSize = New System.Drawing.Size(360, 100)
        StartPosition = FormStartPosition.CenterScreen

        lblMensagem.Name = "lblMensagem"
        lblMensagem.Text = "A gravação de tela não está disponível nesta instalação."
        lblMensagem.SetBounds(10, 10, 340, 45)
        lblMensagem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdFecha.Name = "cmdFecha"
        cmdFecha.Text = "Fechar"
        cmdFecha.SetBounds(140, 65, 80, 25)

        Controls.AddRange(New Control() {lblMensagem, cmdFecha})
        AcceptButton = cmdFecha
        CancelButton = cmdFecha
    End Sub

    Private Sub cmdFecha_Click(sender As Object, e As EventArgs) Handles cmdFecha.Click
        Close()
    End Sub

End Class
