''' <summary>
''' Start of the program: runs the main window, whose Load event does the log-in and the rest
''' of the start-up (CR77Lib.CR_f77Inicializa).
''' </summary>
Module Program

    Public Sub Main()
        ' The program works with Brazilian dates and numbers (dd/mm/yyyy, 1.234,50).
        System.Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Application.EnableVisualStyles()
        Application.Run(My.Forms.MDICurriculo)
    End Sub

End Module
