' A login dialog that lets the user pick a database type (list index 0 Access, 1 Oracle, 2 SQL
' Server) and an ODBC data source, then opens an ADODB connection kept in the shared
' CVImport.Login state. Form_Load fills the type list from the stored TpBD and calls sLoadDSNs,
' which reads the DSN names from the registry. Choosing a type sets liClasseBD and enables the
' credential fields only for non-Access types. Choosing a DSN stores lsDSN and enables the open
' button. cmdAbreBD_Click validates the input, builds the connection string, replaces any earlier
' connection and enables Continue, while Cancel clears Aberto before unloading.
Partial Friend Class f76Login
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Set after the ODBC administrator is launched, so the DSN list is reread the next time cbDSN
    ''' gets focus; sLoadDSNs clears it.
    ''' </summary>
    Dim lfDSNAlterado As Boolean

    Dim lfLoading As Boolean
    Dim lsDSN As String = ""
    ''' <summary>
    ''' Holds the cbBanco index; any value above zero means a user ID and password are required and
    ''' sent in the connection string.
    ''' </summary>
    Dim liClasseBD As Short
    '
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
    Private Sub cbDSN_Click() Handles cbDSN.Click
        On Error Resume Next
        Me.cmdAbreBD.Enabled = False
        Me.frLogin.Enabled = False
        Me.txUserPWD.Text = ""
        Me.txUserID.Text = ""
        Me.lblConectado.Caption = ""
        If Me.cbDSN.ListCount = 0 Then Exit Sub
        ' Index 0 is the "Selecione um DSN" placeholder, so picking it leaves the login frame and
        ' the open button disabled.
        If Me.cbDSN.ListIndex = 0 Then Exit Sub
        Me.lsDSN = Trim(Me.cbDSN.Text)
        Me.frLogin.Enabled = True
        Me.cmdAbreBD.Enabled = True
        Me.txUserID.SetFocus()
    End Sub
    Private Sub cbDSN_GotFocus() Handles cbDSN.GotFocus
        If Me.lfDSNAlterado Then sLoadDSNs()
    End Sub
    Private Sub cmdAbreBD_Click() Handles cmdAbreBD.Click

        On Error GoTo L1
        Dim sConeção As String = ""

        '
        With CVImport.Login
            .Aberto = False
            ' Access (0) opens with the DSN alone, so the empty-field checks apply only to Oracle
            ' and SQL Server.
            If Me.liClasseBD > 0 Then
                If Trim(Me.txUserID.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Falta Identificação do usuário!", MsgBoxStyle.Critical, "Crítica")
                    Me.txUserID.SetFocus()
                    Exit Sub
                End If
                If Trim(Me.txUserPWD.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Falta Senha do usuário!", MsgBoxStyle.Critical, "Crítica")
                    Me.txUserPWD.SetFocus()
                    Exit Sub
                End If
            End If
            '
            .DSN = Me.lsDSN
            .TpBD = Me.liClasseBD
            .UsrID = Me.txUserID.Text
            .UsrPWD = Me.txUserPWD.Text
            '
        End With
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        sConeção = "DSN=" & CVImport.Login.DSN
        ' For DSN "X", type 1, user "u" and password "p" this gives "DSN=X;UID=u;PWD=p"; for
        ' Access it stays "DSN=X".
        If CVImport.Login.TpBD > 0 Then
            sConeção = "DSN=" & CVImport.Login.DSN & ";UID=" & Me.txUserID.Text & ";PWD=" & Me.txUserPWD.Text
        End If
        VBLibrary.VB6Methods.DoEvents6()
        With CVImport.Login
            ' Any earlier connection is closed before a new one replaces it, so the shared login
            ' state holds only one open connection.
            If Not .Cnx Is Nothing Then
                If .Cnx.State <> ADODB.ObjectStateEnum.adStateClosed Then .Cnx.Close()
            End If
            .Cnx = New ADODB.ConnectionClass
            With .Cnx
                .CursorLocation = ADODB.CursorLocationEnum.adUseClient
                .ConnectionTimeout = 300
                .Open(sConeção)
            End With
            ' Aberto becomes True only after Open returns; if Open raises an error, control jumps
            ' to L1 and Aberto keeps the False set above.
            .Aberto = True
            VBLibrary.VB6Methods.DoEvents6()
            Me.lblConectado.Caption = "CONECTADO"
        End With
        '
        With CVImport.Login
            ' NomeBD is first taken from the connection string, then passed as both input and
            ' output so the helper can split it into a name and PathBD.
            .NomeBD = CVImport.CV_fGetDBQ(.Cnx.ConnectionString)
            Call CVImport.CV_sExtraiPathNome(.NomeBD, .NomeBD, .PathBD)
        End With
        '
        '
        Me.cmdContinua.Enabled = True
        Me.cmdContinua.SetFocus()
        '
LOAD:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Shows the error number and text, clears the connected label and resumes at LOAD so the hourglass
' cursor is always reset.
L1:
        VBLibrary.VB6Methods.MsgBox6("(" & CStr(Err.Number) & ")-" & ErrorToString(), MsgBoxStyle.Critical, "Login no Banco de Dados")
        Me.lblConectado.Caption = ""
        Resume LOAD
    End Sub

    Private Sub cmdAdmODBC_Click() Handles cmdAdmODBC.Click
        Shell("ODBCAd32.exe", VBLibrary.VBRUN.AppWinStyle.vbNormalFocus)
        Me.lfDSNAlterado = True
    End Sub
    Private Sub cmdCancela_Click() Handles cmdCancela.Click
        CVImport.Login.Aberto = False
        ' Marks the connection as not open, then reuses Continue's handler to unload the form.
        Me.cmdContinua_Click()
    End Sub
    Private Sub cmdContinua_Click() Handles cmdContinua.Click
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        '
        Me.Top = (VisualBasic6_Support.Screen6.Height - Me.Height) / 2
        Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2
        '
        Me.lfLoading = True
        '
        Me.cbBanco.AddItem("Microsoft Access")
        Me.cbBanco.AddItem("Oracle")
        Me.cbBanco.AddItem("Microsoft SQL Server")
        ' The stored TpBD preselects the database type, and FixaTpBD locks the list so the user
        ' cannot change it.
        Me.cbBanco.ListIndex = CVImport.Login.TpBD
        If CVImport.Login.FixaTpBD = True Then Me.cbBanco.Enabled = False
        '
        Me.cbDSN.Enabled = False
        '
        Me.sLoadDSNs()
        '
        Me.lfLoading = False
        '
        CVImport.Login.Aberto = False
        Me.lfDSNAlterado = False
    End Sub
    Private Sub cbBanco_Click() Handles cbBanco.Click
        '
        Me.cbDSN.Enabled = True
        '
        Me.txUserPWD.Text = ""
        Me.txUserID.Text = ""
        Me.lblConectado.Caption = ""
        Me.liClasseBD = Me.cbBanco.ListIndex
        If (liClasseBD = 0) Then
            'Access
            Me.lblUserID.Enabled = False
            Me.lblUserPWD.Enabled = False
            Me.txUserID.Enabled = False
            Me.txUserPWD.Enabled = False
        Else
            'Oracle, MSSql
            Me.lblUserID.Enabled = True
            Me.lblUserPWD.Enabled = True
            Me.txUserID.Enabled = True
            Me.txUserPWD.Enabled = True
        End If
    End Sub
    Private Sub sLoadDSNs()

        On Error GoTo L1

        Dim chave As String = ""
        Dim i As Short
        Dim inDSN As Short

        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.cbDSN.Clear()
        Me.frLogin.Enabled = False
        Me.cmdAbreBD.Enabled = False
        Me.txUserID.Text = ""
        Me.txUserPWD.Text = ""
        '
        With CR77Lib.oRegistry
            .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.HKEY_LOCAL_MACHINE
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "ODBC"
            Me.cbDSN.AddItem("Selecione um DSN")
            i = 0
            ' Subkeys of HKLM\SOFTWARE\ODBC\ODBC.INI are read by index until an empty name comes
            ' back, and each one is added as a DSN.
            If .CR_ListaChaves("ODBC.INI") Then
                chave = .CR_GetChave(i)
                While chave <> ""
                    Me.cbDSN.AddItem(chave)
                    If HSIS.BDDSN = chave Then
                        ' The index of the entry matching HSIS.BDDSN is remembered; the
                        ' placeholder sits at index 0, so any match is at least 1.
                        inDSN = Me.cbDSN.NewIndex
                    End If
                    i = i + 1
                    chave = .CR_GetChave(i)
                End While
            End If
        End With
        '
        Me.cbDSN.Enabled = True
        Me.lfDSNAlterado = False
        '
LOAD:
        ' LOAD is reached both after success and after an error; zero means no match was found, so
        ' the placeholder is selected.
        If inDSN > 0 Then
            Me.cbDSN.ListIndex = inDSN
        Else
            Me.cbDSN.ListIndex = 0
        End If
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        VBLibrary.VB6Methods.MsgBox6("(" & CStr(Err.Number) & ")-" & Err.Description, MsgBoxStyle.Critical, "Carga das Fontes de Dados")
        Resume LOAD
    End Sub
    Private Sub Form_Resize() Handles MyBase.Resize
        ' Keeps Picture1 as wide as the form's inner area, minus a 45-unit margin.
        Me.Picture1.Width = Me.ScaleWidth - 45
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub
End Class
