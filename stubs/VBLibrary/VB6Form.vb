' Stand-in for the VB6 migration runtime VBLibrary: VB6Form and VB6MdiForm, the base classes of the
' program's forms, on WinForms. They keep the VB6 form model the migrated code relies on:
' InitializeComponents/ObjectIsInitializing, control-array Click handlers joined by name,
' Show(modal, owner), QueryUnload/Unload raised once per close (a non-zero Cancel stops it; an
' Unload6 from inside them unloads the form there),
' geometry in twips (15 per pixel), MousePointer, Caption, BorderStyle and friends.

Imports System.Reflection
Imports System.Runtime.ExceptionServices

Namespace VBLibrary

    Public Class VB6Form
        Inherits Form

        Friend Const TwipsPerPixel As Integer = 15
        Private Const WM_CLOSE As Integer = &H10

        Private mInitializing As Boolean
        Private ReadOnly mWired As New List(Of Object)
        Private mMousePointer As VBRUN.MousePointerConstants = VBRUN.MousePointerConstants.vbDefault
        Private mBorderStyle As VBRUN.FormBorderStyleConstants = VBRUN.FormBorderStyleConstants.vbSizable
        Private mLoaded As Boolean      ' Load has run
        Private mInLoad As Boolean      ' inside Load
        Private mUnloading As Boolean   ' closing because of Unload6 (UnloadMode vbFormCode)
        Private mQueryDone As Boolean   ' QueryUnload already passed for the close under way
        Private mUnloaded As Boolean    ' QueryUnload and Unload ran and did not cancel
        Private mClosing As Boolean     ' a close is raising QueryUnload/Unload

        ' UnloadMode: 0 control menu / close box, 1 code (Unload6), 2 Windows session, 3 task
        ' manager, 4 the MDI form is closing, 5 the owner is closing.
        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)
        Public Event Unload(ByRef Cancel As Short)
        Public Shadows Event Activate()

        Public Sub New()
            MyBase.New()
        End Sub

        ' Overridden by each form: builds the controls (the constructor of the form calls it).
        Protected Overridable Sub InitializeComponents()
        End Sub

        ' Set True before InitializeComponent and False after it; going back to False joins the
        ' control arrays' Click events to the form's <array>_Click(ByRef Index As Short) subs.
        Public Property ObjectIsInitializing As Boolean
            Get
                Return mInitializing
            End Get
            Set(ByVal value As Boolean)
                mInitializing = value
                If Not value Then WireControlArrays()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property HelpContextID As Integer

        ' A form with MDIChild = True opens inside the open VB6MdiForm when shown modeless.
        Public Property MDIChild As Boolean

        Public Property MaxButton As Boolean
            Get
                Return MaximizeBox
            End Get
            Set(ByVal value As Boolean)
                MaximizeBox = value
            End Set
        End Property

        Public Property MinButton As Boolean
            Get
                Return MinimizeBox
            End Get
            Set(ByVal value As Boolean)
                MinimizeBox = value
            End Set
        End Property

        Public Property BorderStyle As VBRUN.FormBorderStyleConstants
            Get
                Return mBorderStyle
            End Get
            Set(ByVal value As VBRUN.FormBorderStyleConstants)
                mBorderStyle = value
                Select Case CInt(value)
                    Case 0 : FormBorderStyle = FormBorderStyle.None
                    Case 1 : FormBorderStyle = FormBorderStyle.FixedSingle
                    Case 3 : FormBorderStyle = FormBorderStyle.FixedDialog
                    Case 4 : FormBorderStyle = FormBorderStyle.FixedToolWindow
                    Case 5 : FormBorderStyle = FormBorderStyle.SizableToolWindow
                    Case Else : FormBorderStyle = FormBorderStyle.Sizable
                End Select
            End Set
        End Property

        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return mMousePointer
            End Get
            Set(ByVal value As VBRUN.MousePointerConstants)
                mMousePointer = value
                Dim c As Cursor = CursorFor(CInt(value))
                Cursor = c
                ' Shown at once, also while the code goes on working without pumping messages.
                Cursor.Current = c
            End Set
        End Property

        ' VB6 MousePointer value -> WinForms cursor.
        Friend Shared Function CursorFor(ByVal pointer As Integer) As Cursor
            Select Case pointer
                Case 1 : Return Cursors.Arrow
                Case 2 : Return Cursors.Cross
                Case 3 : Return Cursors.IBeam
                Case 11 : Return Cursors.WaitCursor
                Case 12 : Return Cursors.No
                Case 13 : Return Cursors.AppStarting
                Case 14 : Return Cursors.Help
                Case 15 : Return Cursors.SizeAll
                Case Else : Return Cursors.Default
            End Select
        End Function

        Friend Shared Function ToPixels(ByVal twips As Double) As Integer
            Return CInt(Math.Round(twips / TwipsPerPixel))
        End Function

        ' ---- Geometry in twips (outer size and position; Scale* give the client area) ----

        Public Shadows Property Top As Single
            Get
                Return MyBase.Top * TwipsPerPixel
            End Get
            Set(ByVal value As Single)
                StartPosition = FormStartPosition.Manual
                MyBase.Top = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Left As Single
            Get
                Return MyBase.Left * TwipsPerPixel
            End Get
            Set(ByVal value As Single)
                StartPosition = FormStartPosition.Manual
                MyBase.Left = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Width As Single
            Get
                Return MyBase.Width * TwipsPerPixel
            End Get
            Set(ByVal value As Single)
                ' An auto-sized form would ignore the new size.
                AutoSize = False
                MyBase.Width = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Height As Single
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(ByVal value As Single)
                AutoSize = False
                MyBase.Height = ToPixels(value)
            End Set
        End Property

        Public ReadOnly Property ScaleWidth As Single
            Get
                Return ClientSize.Width * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property ScaleHeight As Single
            Get
                Return ClientSize.Height * TwipsPerPixel
            End Get
        End Property

        ' ---- Showing ----

        ' Modal 1 waits until the form is closed or hidden (ShowDialog); 0 shows it and goes on.
        Public Overloads Sub Show(ByVal Modal As Integer, Optional ByVal OwnerForm As Object = Nothing)
            If IsDisposed Then Throw New ObjectDisposedException(Name)
            ' Show called from the form's own Load: it is already being shown.
            If mInLoad Then Return
            Dim owner As IWin32Window = TryCast(OwnerForm, IWin32Window)
            If Modal <> 0 Then
                If Visible Then
                    MyBase.Activate()
                    Return
                End If
                If owner Is Nothing Then ShowDialog() Else ShowDialog(owner)
                ' Unloaded: the next use builds a new form, as VB6 loads it again.
                If mUnloaded AndAlso Not IsDisposed Then Dispose()
            Else
                If MDIChild AndAlso MdiParent Is Nothing Then
                    Dim mdi As Form = OpenMdiForm()
                    If mdi IsNot Nothing AndAlso mdi IsNot Me Then MdiParent = mdi
                End If
                If Visible Then
                    MyBase.Activate()
                ElseIf owner IsNot Nothing AndAlso MdiParent Is Nothing Then
                    MyBase.Show(owner)
                Else
                    MyBase.Show()
                End If
            End If
        End Sub

        Private Shared Function OpenMdiForm() As Form
            For Each f As Form In Application.OpenForms
                If TypeOf f Is VB6MdiForm AndAlso Not f.IsDisposed Then Return f
            Next
            Return Nothing
        End Function

        ' The control or component called Name (a control of the form, or a field of the form
        ' such as a wrapper component); error 730 when there is none.
        Public Function Controls6(ByVal Name As String) As Object
            Dim found As Control() = Controls.Find(Name, True)
            If found.Length > 0 Then Return found(0)
            Dim t As Type = Me.GetType()
            While t IsNot Nothing AndAlso t IsNot GetType(VB6Form)
                For Each f As FieldInfo In t.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    If String.Equals(f.Name, Name, StringComparison.OrdinalIgnoreCase) OrElse
                       String.Equals(f.Name, "_" & Name, StringComparison.OrdinalIgnoreCase) Then
                        Dim v As Object = f.GetValue(Me)
                        If v IsNot Nothing Then Return v
                    End If
                Next
                t = t.BaseType
            End While
            Err.Raise(730, "VB6Form", "Control '" & Name & "' not found")
            Return Nothing
        End Function

        ' ---- Unloading ----

        ' Unload6: QueryUnload and Unload (either may cancel), then the form is closed and freed.
        Friend Sub UnloadByCode()
            If IsDisposed Then Return
            If mClosing Then
                ' Unload6 from the form's own QueryUnload/Unload: unloaded here, as VB6 does, and the
                ' close under way then goes on whatever its QueryUnload set.
                If Not RaiseQueryUnload(1) Then RaiseUnload()
                Return
            End If
            If mInLoad AndAlso IsHandleCreated Then
                ' Unload from the form's own Load: done once Load has returned.
                BeginInvoke(New MethodInvoker(AddressOf UnloadByCode))
                Return
            End If
            If Visible Then
                mUnloading = True
                Try
                    Close()
                Finally
                    mUnloading = False
                End Try
            Else
                ' Never shown, or hidden: no close message comes, so the events are raised here.
                If mLoaded AndAlso Not mUnloaded Then
                    If RaiseQueryUnload(1) Then Return
                    If RaiseUnload() Then Return
                End If
                Dispose()
            End If
        End Sub

        Private Function RaiseQueryUnload(ByVal mode As Short) As Boolean
            Dim cancel As Short = 0
            RaiseEvent QueryUnload(cancel, mode)
            Return cancel <> 0
        End Function

        Private Function RaiseUnload() As Boolean
            Dim cancel As Short = 0
            RaiseEvent Unload(cancel)
            If cancel <> 0 Then Return True
            mUnloaded = True
            Return False
        End Function

        Private Function UnloadModeFor(ByVal reason As CloseReason) As Short
            If mUnloading Then Return 1
            Select Case reason
                Case CloseReason.ApplicationExitCall : Return 1
                Case CloseReason.WindowsShutDown : Return 2
                Case CloseReason.TaskManagerClosing : Return 3
                Case CloseReason.MdiFormClosing : Return 4
                Case CloseReason.FormOwnerClosing : Return 5
                Case Else : Return 0
            End Select
        End Function

        Protected Overrides Sub WndProc(ByRef m As Message)
            ' An MDI form asks its own QueryUnload before its children are closed, as in VB6.
            If m.Msg = WM_CLOSE AndAlso IsMdiContainer AndAlso Not mUnloaded AndAlso Not mQueryDone Then
                If RaiseQueryUnload(If(mUnloading, 1S, 0S)) Then Return
                mQueryDone = True
                Try
                    MyBase.WndProc(m)
                Finally
                    mQueryDone = False
                End Try
                Return
            End If
            MyBase.WndProc(m)
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.Cancel OrElse mUnloaded Then Return
            mClosing = True
            Try
                If Not mQueryDone AndAlso RaiseQueryUnload(UnloadModeFor(e.CloseReason)) Then
                    If Not mUnloaded Then e.Cancel = True
                    Return
                End If
                If Not mUnloaded AndAlso RaiseUnload() Then e.Cancel = True
            Finally
                mClosing = False
            End Try
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            mUnloaded = False
            mLoaded = True
            mInLoad = True
            Try
                MyBase.OnLoad(e)
            Finally
                mInLoad = False
            End Try
        End Sub

        Protected Overrides Sub OnActivated(ByVal e As EventArgs)
            MyBase.OnActivated(e)
            RaiseEvent Activate()
        End Sub

        ' ---- Control arrays ----

        ' Joins each element's Click to <field>_Click(Index) (name matched ignoring case),
        ' passing the element's VB6 index. Arrays without such a sub are left alone.
        Private Sub WireControlArrays()
            Dim t As Type = Me.GetType()
            While t IsNot Nothing AndAlso t IsNot GetType(VB6Form)
                For Each f As FieldInfo In t.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    If Not GetType(IVB6ControlArray).IsAssignableFrom(f.FieldType) Then Continue For
                    Dim arr As IVB6ControlArray = TryCast(f.GetValue(Me), IVB6ControlArray)
                    If arr Is Nothing OrElse mWired.Contains(arr) Then Continue For
                    Dim handler As MethodInfo = FindHandler(f.Name & "_Click")
                    If handler Is Nothing Then Continue For
                    mWired.Add(arr)
                    For Each kv As KeyValuePair(Of Integer, Object) In arr.Elements()
                        AttachClick(kv.Value, handler, kv.Key)
                    Next
                Next
                t = t.BaseType
            End While
        End Sub

        Private Function FindHandler(ByVal name As String) As MethodInfo
            Dim t As Type = Me.GetType()
            While t IsNot Nothing AndAlso t IsNot GetType(VB6Form)
                For Each mi As MethodInfo In t.GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    If String.Equals(mi.Name, name, StringComparison.OrdinalIgnoreCase) AndAlso mi.GetParameters().Length = 1 Then Return mi
                Next
                t = t.BaseType
            End While
            Return Nothing
        End Function

        Private Sub AttachClick(ByVal element As Object, ByVal handler As MethodInfo, ByVal index As Integer)
            If element Is Nothing Then Return
            Dim ev As EventInfo = Nothing
            Dim t As Type = element.GetType()
            While ev Is Nothing AndAlso t IsNot Nothing
                ev = t.GetEvent("Click", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
                t = t.BaseType
            End While
            If ev Is Nothing Then Return
            Dim relay As New ClickRelay(Me, handler, index)
            Dim target As String = If(ev.EventHandlerType.GetMethod("Invoke").GetParameters().Length = 0, "Fire", "OnClick")
            Dim d As [Delegate] = [Delegate].CreateDelegate(ev.EventHandlerType, relay, target, False, False)
            If d IsNot Nothing Then ev.AddEventHandler(element, d)
        End Sub

        Private NotInheritable Class ClickRelay
            Private ReadOnly mForm As Object
            Private ReadOnly mMethod As MethodInfo
            Private ReadOnly mIndex As Integer

            Public Sub New(ByVal form As Object, ByVal method As MethodInfo, ByVal index As Integer)
                mForm = form
                mMethod = method
                mIndex = index
            End Sub

            Public Sub OnClick(ByVal sender As Object, ByVal e As EventArgs)
                Fire()
            End Sub

            Public Sub Fire()
                Dim p As Type = mMethod.GetParameters()(0).ParameterType
                If p.IsByRef Then p = p.GetElementType()
                Dim arg As Object = If(p Is GetType(Object), CObj(CShort(mIndex)), Convert.ChangeType(mIndex, p))
                Try
                    mMethod.Invoke(mForm, New Object() {arg})
                Catch ex As TargetInvocationException When ex.InnerException IsNot Nothing
                    ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                End Try
            End Sub
        End Class
    End Class

    ' The MDI frame: a VB6Form that holds the MDI children.
    Public Class VB6MdiForm
        Inherits VB6Form

        Public Sub New()
            MyBase.New()
            IsMdiContainer = True
        End Sub

        ' As in VB6: the active MDI child, Nothing when no child is open.
        Public Shadows ReadOnly Property ActiveForm As Form
            Get
                Return ActiveMdiChild
            End Get
        End Property
    End Class

End Namespace
