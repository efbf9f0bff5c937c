' Stand-in for the VB6 migration runtime VBLibrary: the invisible VB6 components (Timer, CommonDialog)
' as .NET components with the VB6 members the program uses.
Imports System.ComponentModel

Namespace VBLibrary

    ' VB6 Timer: Enabled is True by default and Interval 0 stops it, so setting Interval in code
    ' starts the ticks. Each tick raises Timer.
    Public Class VB6Timer
        Inherits Component

        Private WithEvents _ticker As New System.Windows.Forms.Timer()
        Private _enabled As Boolean = True
        Private _interval As Integer = 0

        Public Event Timer()

        Public Property Name6 As String
        Public Property ParentForm As Form

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Apply()
            End Set
        End Property

        ' Milliseconds; 0 = no ticks.
        Public Property Interval As Integer
            Get
                Return _interval
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Interval")
                _interval = value
                Apply()
            End Set
        End Property

        Private Sub Apply()
            If _enabled AndAlso _interval > 0 Then
                _ticker.Interval = _interval
                _ticker.Enabled = True
            Else
                _ticker.Enabled = False
            End If
        End Sub

        Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles _ticker.Tick
            RaiseEvent Timer()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _ticker.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ' VB6 CommonDialog: set the properties, then Action = 1 shows an Open dialog and Action = 2 a Save
    ' dialog. With CancelError set, cancelling raises error 32755.
    Public Class VB6CommonDialog
        Inherits Component

        Public Const CancelErrorNumber As Integer = 32755
        ' Flags the dialogs honour (VB6 cdlOFN* values).
        Private Const cdlOFNOverwritePrompt As Integer = &H2
        Private Const cdlOFNPathMustExist As Integer = &H800
        Private Const cdlOFNFileMustExist As Integer = &H1000

        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Form
        Public Property FontSize As Single

        ' The WinForms dialogs used; Nothing means a new one is made for each Action.
        Public Property ColorDialog As ColorDialog
        Public Property FontDialog As FontDialog
        Public Property OpenFileDialog As OpenFileDialog
        Public Property PrintDialog As PrintDialog
        Public Property SaveFileDialog As SaveFileDialog

        Public Property CancelError As Boolean
        Public Property DialogTitle As String = ""
        Public Property Filter As String = ""
        Public Property FilterIndex As Integer = 1
        Public Property InitDir As String = ""
        Public Property DefaultExt As String = ""
        Public Property Flags As Integer
        ' Full path of the chosen file, and its name without the folder.
        Public Property FileName As String = ""
        Public Property FileTitle As String = ""

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Private _action As Integer

        Public Property Action As Integer
            Get
                Return _action
            End Get
            Set(value As Integer)
                _action = value
                Select Case value
                    Case 1 : ShowOpen()
                    Case 2 : ShowSave()
                    Case Else : Throw New ArgumentException("Action " & value & " is not supported.", "Action")
                End Select
            End Set
        End Property

        Public Sub ShowOpen()
            Dim dlg As OpenFileDialog = If(OpenFileDialog, New OpenFileDialog())
            dlg.CheckFileExists = (Flags And cdlOFNFileMustExist) <> 0
            Run(dlg)
        End Sub

        Public Sub ShowSave()
            Dim dlg As SaveFileDialog = If(SaveFileDialog, New SaveFileDialog())
            dlg.OverwritePrompt = (Flags And cdlOFNOverwritePrompt) <> 0
            Run(dlg)
        End Sub

        Private Sub Run(dlg As FileDialog)
            dlg.Title = DialogTitle
            dlg.Filter = NormalFilter(Filter)
            If dlg.Filter <> "" Then dlg.FilterIndex = Math.Max(1, FilterIndex)
            dlg.InitialDirectory = InitDir
            dlg.DefaultExt = DefaultExt
            dlg.CheckPathExists = (Flags And cdlOFNPathMustExist) <> 0 OrElse TypeOf dlg Is OpenFileDialog
            dlg.FileName = If(FileName, "")
            Dim owner As IWin32Window = If(ParentForm, Form.ActiveForm)
            Dim answer As DialogResult = If(owner Is Nothing, dlg.ShowDialog(), dlg.ShowDialog(owner))
            If answer = DialogResult.OK Then
                FileName = dlg.FileName
                FileTitle = System.IO.Path.GetFileName(dlg.FileName)
                FilterIndex = dlg.FilterIndex
            ElseIf CancelError Then
                Err.Raise(CancelErrorNumber, "CommonDialog", "Cancel was selected.")
            End If
        End Sub

        ' "Text | *.TXT" as VB6 wrote it: parts trimmed, and each pattern matched in both cases
        ' because file names are case-sensitive here.
        Private Shared Function NormalFilter(f As String) As String
            If String.IsNullOrEmpty(f) Then Return ""
            Dim parts() As String = f.Split("|"c)
            For i As Integer = 0 To parts.Length - 1
                parts(i) = parts(i).Trim()
                If i Mod 2 = 1 Then
                    Dim patterns As New List(Of String)
                    For Each p As String In parts(i).Split(";"c)
                        For Each v As String In New String() {p.Trim(), p.Trim().ToLowerInvariant(), p.Trim().ToUpperInvariant()}
                            If v <> "" AndAlso Not patterns.Contains(v) Then patterns.Add(v)
                        Next
                    Next
                    parts(i) = String.Join(";", patterns.ToArray())
                End If
            Next
            Return String.Join("|", parts)
        End Function
    End Class

End Namespace
