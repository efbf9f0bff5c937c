' Stand-in for the Windows calculator program (calc.exe) that the program's toolbar starts with
' Shell("calc.exe"). Plain window titled "Calculadora": an expression (digits, + - * /,
' parentheses, comma or point as decimal) and "=" that shows its value.
Option Strict Off
Option Explicit On

Public Class Calculadora
    Inherits Form

    Private WithEvents txtExpressao As New TextBox()
    Private WithEvents cmdIgual As New Button()
    Private lblResultado As New Label()

    <STAThread()>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New Calculadora())
    End Sub

    Public Sub New()
        Text = "Calculadora"
        Name = "frmCalculadora"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        ClientSize = New System.Drawing.Size(300, 70)
        StartPosition = FormStartPosition.CenterScreen

        txtExpressao.Name = "txtExpressao"
        txtExpressao.SetBounds(10, 10, 230, 22)
        cmdIgual.Name = "cmdIgual"
        cmdIgual.Text = "="
        cmdIgual.SetBounds(250, 9, 40, 24)
        lblResultado.Name = "lblResultado"
        lblResultado.SetBounds(10, 40, 280, 20)
        lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleRight

        Controls.AddRange(New Control() {txtExpressao, cmdIgual, lblResultado})
        AcceptButton = cmdIgual
    End Sub

    Private Sub cmdIgual_Click(sender As Object, e As EventArgs) Handles cmdIgual.Click
        lblResultado.Text = Calcula(txtExpressao.Text)
        txtExpressao.Focus()
    End Sub

    ' Value of the expression as text in the current culture, or "Erro".
    Public Shared Function Calcula(ByVal pExpressao As String) As String
        Dim s As String = If(pExpressao, "").Trim()
        If s = "" Then Return ""
        For Each c As Char In s
            If Not (Char.IsDigit(c) OrElse "+-*/()., ".IndexOf(c) >= 0) Then Return "Erro"
        Next
        Try
            Dim r As Object = New System.Data.DataTable().Compute(s.Replace(",", "."), "")
            Dim d As Double = Convert.ToDouble(r)
            If Double.IsNaN(d) OrElse Double.IsInfinity(d) Then Return "Erro"
            Return d.ToString("G15", Globalization.CultureInfo.CurrentCulture)
        Catch
            Return "Erro"
        End Try
    End Function

End Class
