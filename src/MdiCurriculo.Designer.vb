<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class MDICurriculo
    Inherits VBLibrary.VB6MdiForm
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        mnuArqOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuArqOpc_000, mnuArqOpc_002, mnuArqOpc_003, mnuArqOpc_004, mnuArqOpc_006})
        mnuCadOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCadOpc_000, mnuCadOpc_001, mnuCadOpc_003})
        mnuCadEntrAdmOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCadEntrAdmOpc_000, mnuCadEntrAdmOpc_001, mnuCadEntrAdmOpc_002, mnuCadEntrAdmOpc_004})
        mnuCurOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCurOpc_000, mnuCurOpc_002})
        mnuImprOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuImprOpc_000, mnuImprOpc_001, mnuImprOpc_002})
        mnuImprEntrAdmOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuImprEntrAdmOpc_000, mnuImprEntrAdmOpc_001})
        mnuImporOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuImporOpc_000, mnuImporOpc_002})
        mnuImporOpcC = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuImporOpcC_000, mnuImporOpcC_001})
        mnuAjuOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuAjuOpc_000, mnuAjuOpc_002})
        Me.ObjectIsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public mnuArqOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)

    Public mnuCadOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)

    Public mnuCadEntrAdmOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCurOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)

    Public mnuImprOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)

    Public mnuImprEntrAdmOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuImporOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)

    Public mnuImporOpcC As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuAjuOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public WithEvents ImageList1 As VBLibrary.VB6ImageList
    Public WithEvents Timer1 As VBLibrary.VB6Timer
    Public WithEvents Toolbar As VBLibrary.VB6Toolbar
    Public WithEvents picSelEmp As VBLibrary.VB6PictureBox
    Public WithEvents cbEmpresa As VBLibrary.VB6ComboBox
    Public WithEvents cmdFecha As VBLibrary.VB6CommandButton
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents MenuStrip1 As VBLibrary.VB6MainMenu
    Public WithEvents mnuArquivo As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuArqOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_005 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuArqOpc_006 As VBLibrary.VB6Menu
    Public WithEvents mnuCadastros As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_002 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuCadEntrAdmOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuCadEntrAdmOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuCadEntrAdmOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuCadEntrAdmOpc_003 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadEntrAdmOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuCurric As VBLibrary.VB6Menu
    Public WithEvents mnuCurOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuCurOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCurOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuImpressao As VBLibrary.VB6Menu
    Public WithEvents mnuImprOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuImprOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuImprOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuImprEntrAdmOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuImprEntrAdmOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuImporta As VBLibrary.VB6Menu
    Public WithEvents mnuImporOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuImporOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuImporOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuImporOpcC_000 As VBLibrary.VB6Menu
    Public WithEvents mnuImporOpcC_001 As VBLibrary.VB6Menu
    Public WithEvents mnuAjuda As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAjuOpc_002 As VBLibrary.VB6Menu
    Public WithEvents Toolbar_Control As System.Windows.Forms.ToolStrip
    Public WithEvents Toolbar_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button5 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button6 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button8 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button9 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button11 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button99 As System.Windows.Forms.ToolStripButton
    Public WithEvents ImageList1_Control As System.Windows.Forms.ImageList
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDICurriculo))
        ImageList1 = New VBLibrary.VB6ImageList
        ImageList1_Control = New System.Windows.Forms.ImageList(components)
        Timer1 = New VBLibrary.VB6Timer(components)
        Toolbar = New VBLibrary.VB6Toolbar
        Toolbar_Control = New System.Windows.Forms.ToolStrip
        Toolbar_Button1 = New System.Windows.Forms.ToolStripButton
        Toolbar_Button2 = New System.Windows.Forms.ToolStripButton
        Toolbar_Button3 = New System.Windows.Forms.ToolStripSeparator
        Toolbar_Button4 = New System.Windows.Forms.ToolStripButton
        Toolbar_Button5 = New System.Windows.Forms.ToolStripButton
        Toolbar_Button6 = New System.Windows.Forms.ToolStripButton
        Toolbar_Button7 = New System.Windows.Forms.ToolStripSeparator
        Toolbar_Button8 = New System.Windows.Forms.ToolStripButton
        Toolbar_Button9 = New System.Windows.Forms.ToolStripButton
        Toolbar_Button10 = New System.Windows.Forms.ToolStripSeparator
        Toolbar_Button11 = New System.Windows.Forms.ToolStripButton
        Toolbar_Button99 = New System.Windows.Forms.ToolStripButton
        picSelEmp = New VBLibrary.VB6PictureBox
        cbEmpresa = New VBLibrary.VB6ComboBox
        cmdFecha = New VBLibrary.VB6CommandButton
        Label1 = New VBLibrary.VB6Label
        stBar = New VBLibrary.VB6StatusBar
        stBar_Control = New System.Windows.Forms.StatusStrip
        stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
        MenuStrip1 = New VBLibrary.VB6MainMenu
        mnuArquivo = New VBLibrary.VB6Menu
        mnuArqOpc_000 = New VBLibrary.VB6Menu
        mnuArqOpc_001 = New System.Windows.Forms.ToolStripSeparator
        mnuArqOpc_002 = New VBLibrary.VB6Menu
        mnuArqOpc_003 = New VBLibrary.VB6Menu
        mnuArqOpc_004 = New VBLibrary.VB6Menu
        mnuArqOpc_005 = New System.Windows.Forms.ToolStripSeparator
        mnuArqOpc_006 = New VBLibrary.VB6Menu
        mnuCadastros = New VBLibrary.VB6Menu
        mnuCadOpc_000 = New VBLibrary.VB6Menu
        mnuCadOpc_001 = New VBLibrary.VB6Menu
        mnuCadOpc_002 = New System.Windows.Forms.ToolStripSeparator
        mnuCadOpc_003 = New VBLibrary.VB6Menu
        mnuCadEntrAdmOpc_000 = New VBLibrary.VB6Menu
        mnuCadEntrAdmOpc_001 = New VBLibrary.VB6Menu
        mnuCadEntrAdmOpc_002 = New VBLibrary.VB6Menu
        mnuCadEntrAdmOpc_003 = New System.Windows.Forms.ToolStripSeparator
        mnuCadEntrAdmOpc_004 = New VBLibrary.VB6Menu
        mnuCurric = New VBLibrary.VB6Menu
        mnuCurOpc_000 = New VBLibrary.VB6Menu
        mnuCurOpc_001 = New System.Windows.Forms.ToolStripSeparator
        mnuCurOpc_002 = New VBLibrary.VB6Menu
        mnuImpressao = New VBLibrary.VB6Menu
        mnuImprOpc_000 = New VBLibrary.VB6Menu
        mnuImprOpc_001 = New VBLibrary.VB6Menu
        mnuImprOpc_002 = New VBLibrary.VB6Menu
        mnuImprEntrAdmOpc_000 = New VBLibrary.VB6Menu
        mnuImprEntrAdmOpc_001 = New VBLibrary.VB6Menu
        mnuImporta = New VBLibrary.VB6Menu
        mnuImporOpc_000 = New VBLibrary.VB6Menu
        mnuImporOpc_001 = New System.Windows.Forms.ToolStripSeparator
        mnuImporOpc_002 = New VBLibrary.VB6Menu
        mnuImporOpcC_000 = New VBLibrary.VB6Menu
        mnuImporOpcC_001 = New VBLibrary.VB6Menu
        mnuAjuda = New VBLibrary.VB6Menu
        mnuAjuOpc_000 = New VBLibrary.VB6Menu
        mnuAjuOpc_001 = New System.Windows.Forms.ToolStripSeparator
        mnuAjuOpc_002 = New VBLibrary.VB6Menu
        stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
        CType(ImageList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Toolbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Toolbar_Control.SuspendLayout()
        CType(picSelEmp, System.ComponentModel.ISupportInitialize).BeginInit()
        picSelEmp.SuspendLayout()
        CType(stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        stBar_Control.SuspendLayout()
        MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        ImageList1.ImageList = ImageList1_Control
        ImageList1.MaskColor = System.Drawing.Color.Silver
        ImageList1.Name = "ImageList1"
        ImageList1.Name6 = "ImageList1"
        ImageList1.ParentForm = Me
        ImageList1_Control.ImageStream = CType(resources.GetObject("ImageList1_Control.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ImageList1_Control.TransparentColor = System.Drawing.Color.Transparent
        ImageList1_Control.Images.SetKeyName(0, "")
        ImageList1_Control.Images.SetKeyName(1, "")
        ImageList1_Control.Images.SetKeyName(2, "")
        ImageList1_Control.Images.SetKeyName(3, "")
        ImageList1_Control.Images.SetKeyName(4, "")
        ImageList1_Control.Images.SetKeyName(5, "")
        ImageList1_Control.Images.SetKeyName(6, "")
        ImageList1_Control.Images.SetKeyName(7, "")
        ImageList1_Control.Images.SetKeyName(8, "")
        ImageList1_Control.Images.SetKeyName(9, "")
        ImageList1_Control.Images.SetKeyName(10, "")
        ImageList1_Control.Images.SetKeyName(11, "")
        '
        'Timer1
        '
        Timer1.Name6 = "Timer1"
        Timer1.ParentForm = Me
        '
        'Toolbar
        '
        Toolbar.ButtonHeight = 329.7451!
        Toolbar.ButtonWidth = 345.0425!
        Toolbar.ImageList = ImageList1
        Toolbar.Location = New System.Drawing.Point(0, 24)
        Toolbar.Name = "Toolbar"
        Toolbar.Size = New System.Drawing.Size(2, 2)
        Toolbar.ToolStrip = Toolbar_Control
        '
        'Toolbar_Control
        '
        Toolbar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Control.ImageList = ImageList1.ImageList
        Toolbar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Toolbar_Button1, Toolbar_Button2, Toolbar_Button3, Toolbar_Button4, Toolbar_Button5, Toolbar_Button6, Toolbar_Button7, Toolbar_Button8, Toolbar_Button9, Toolbar_Button10, Toolbar_Button11, Toolbar_Button99})
        Toolbar_Control.Location = New System.Drawing.Point(0, 24)
        Toolbar_Control.Name = "Toolbar_Control"
        Toolbar_Control.Size = New System.Drawing.Size(620, 25)
        Toolbar_Control.TabIndex = 5
        '
        'Toolbar_Button1
        '
        Toolbar_Button1.AutoSize = False
        Toolbar_Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button1.ImageIndex = 0
        Toolbar_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Toolbar_Button1.ImageTransparentColor = System.Drawing.Color.Silver
        Toolbar_Button1.Name = "Toolbar_Button1"
        Toolbar_Button1.Size = New System.Drawing.Size(23, 22)
        Toolbar_Button1.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "SAI" & Microsoft.VisualBasic.ChrW(10)
        Toolbar_Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Toolbar_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Toolbar_Button1.ToolTipText = "Encerra o Programa"
        '
        'Toolbar_Button2
        '
        Toolbar_Button2.AutoSize = False
        Toolbar_Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button2.ImageIndex = 11
        Toolbar_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Toolbar_Button2.ImageTransparentColor = System.Drawing.Color.Silver
        Toolbar_Button2.Name = "Toolbar_Button2"
        Toolbar_Button2.Size = New System.Drawing.Size(23, 22)
        Toolbar_Button2.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "EMPRESA" & Microsoft.VisualBasic.ChrW(10)
        Toolbar_Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Toolbar_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Toolbar_Button2.ToolTipText = "Seleciona Empresa"
        '
        'Toolbar_Button3
        '
        Toolbar_Button3.AutoSize = False
        Toolbar_Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button3.Name = "Toolbar_Button3"
        Toolbar_Button3.Size = New System.Drawing.Size(7, 22)
        Toolbar_Button3.Tag = "Style" & Microsoft.VisualBasic.ChrW(13) & "3" & Microsoft.VisualBasic.ChrW(10)
        '
        'Toolbar_Button4
        '
        Toolbar_Button4.AutoSize = False
        Toolbar_Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button4.ImageIndex = 2
        Toolbar_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Toolbar_Button4.ImageTransparentColor = System.Drawing.Color.Silver
        Toolbar_Button4.Name = "Toolbar_Button4"
        Toolbar_Button4.Size = New System.Drawing.Size(23, 22)
        Toolbar_Button4.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "CALENDAR" & Microsoft.VisualBasic.ChrW(10)
        Toolbar_Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Toolbar_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Toolbar_Button4.ToolTipText = "Abre o Calendário"
        '
        'Toolbar_Button5
        '
        Toolbar_Button5.AutoSize = False
        Toolbar_Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button5.ImageIndex = 3
        Toolbar_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Toolbar_Button5.ImageTransparentColor = System.Drawing.Color.Silver
        Toolbar_Button5.Name = "Toolbar_Button5"
        Toolbar_Button5.Size = New System.Drawing.Size(23, 22)
        Toolbar_Button5.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "CALC" & Microsoft.VisualBasic.ChrW(10)
        Toolbar_Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Toolbar_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Toolbar_Button5.ToolTipText = "Abre a Calculadora do Windows"
        '
        'Toolbar_Button6
        '
        Toolbar_Button6.AutoSize = False
        Toolbar_Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button6.ImageIndex = 4
        Toolbar_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Toolbar_Button6.ImageTransparentColor = System.Drawing.Color.Silver
        Toolbar_Button6.Name = "Toolbar_Button6"
        Toolbar_Button6.Size = New System.Drawing.Size(23, 22)
        Toolbar_Button6.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "AJUDA" & Microsoft.VisualBasic.ChrW(10)
        Toolbar_Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Toolbar_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Toolbar_Button6.ToolTipText = "Abre a Ajuda on-line"
        '
        'Toolbar_Button7
        '
        Toolbar_Button7.AutoSize = False
        Toolbar_Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button7.Name = "Toolbar_Button7"
        Toolbar_Button7.Size = New System.Drawing.Size(7, 22)
        Toolbar_Button7.Tag = "Style" & Microsoft.VisualBasic.ChrW(13) & "3" & Microsoft.VisualBasic.ChrW(10)
        '
        'Toolbar_Button8
        '
        Toolbar_Button8.AutoSize = False
        Toolbar_Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button8.ImageIndex = 5
        Toolbar_Button8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Toolbar_Button8.ImageTransparentColor = System.Drawing.Color.Silver
        Toolbar_Button8.Name = "Toolbar_Button8"
        Toolbar_Button8.Size = New System.Drawing.Size(23, 22)
        Toolbar_Button8.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "PESSOA" & Microsoft.VisualBasic.ChrW(10)
        Toolbar_Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Toolbar_Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Toolbar_Button8.ToolTipText = "Currículos"
        '
        'Toolbar_Button9
        '
        Toolbar_Button9.AutoSize = False
        Toolbar_Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Button9.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button9.ImageIndex = 8
        Toolbar_Button9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Toolbar_Button9.ImageTransparentColor = System.Drawing.Color.Silver
        Toolbar_Button9.Name = "Toolbar_Button9"
        Toolbar_Button9.Size = New System.Drawing.Size(23, 22)
        Toolbar_Button9.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "IMPRIME" & Microsoft.VisualBasic.ChrW(10)
        Toolbar_Button9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Toolbar_Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Toolbar_Button9.ToolTipText = "Imprime o Currículo"
        '
        'Toolbar_Button10
        '
        Toolbar_Button10.AutoSize = False
        Toolbar_Button10.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button10.Name = "Toolbar_Button10"
        Toolbar_Button10.Size = New System.Drawing.Size(7, 22)
        Toolbar_Button10.Tag = "Style" & Microsoft.VisualBasic.ChrW(13) & "3" & Microsoft.VisualBasic.ChrW(10)
        '
        'Toolbar_Button11
        '
        Toolbar_Button11.AutoSize = False
        Toolbar_Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Button11.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button11.ImageIndex = 9
        Toolbar_Button11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Toolbar_Button11.ImageTransparentColor = System.Drawing.Color.Silver
        Toolbar_Button11.Name = "Toolbar_Button11"
        Toolbar_Button11.Size = New System.Drawing.Size(23, 22)
        Toolbar_Button11.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "IMPORTA" & Microsoft.VisualBasic.ChrW(10)
        Toolbar_Button11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Toolbar_Button11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Toolbar_Button11.ToolTipText = "Abre Importação de Currículos"
        '
        'Toolbar_Button99
        '
        Toolbar_Button99.AutoSize = False
        Toolbar_Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Toolbar_Button99.ForeColor = System.Drawing.SystemColors.ControlText
        Toolbar_Button99.Image = CType(resources.GetObject("Toolbar_Button99.Image"), System.Drawing.Image)
        Toolbar_Button99.ImageTransparentColor = System.Drawing.Color.Silver
        Toolbar_Button99.Name = "Toolbar_Button99"
        Toolbar_Button99.Size = New System.Drawing.Size(23, 22)
        Toolbar_Button99.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "GRAVATELA" & Microsoft.VisualBasic.ChrW(10)
        Toolbar_Button99.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Toolbar_Button99.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Toolbar_Button99.ToolTipText = "Grava a tela"
        '
        'picSelEmp
        '
        picSelEmp.BackColor = System.Drawing.SystemColors.Control
        picSelEmp.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        picSelEmp.Controls.Add(cbEmpresa)
        picSelEmp.Controls.Add(cmdFecha)
        picSelEmp.Controls.Add(Label1)
        picSelEmp.Dock = System.Windows.Forms.DockStyle.Top
        picSelEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        picSelEmp.ForeColor = System.Drawing.SystemColors.ControlText
        picSelEmp.Location = New System.Drawing.Point(0, 49)
        picSelEmp.Name = "picSelEmp"
        picSelEmp.Size = New System.Drawing.Size(620, 29)
        picSelEmp.TabIndex = 1
        '
        'cbEmpresa
        '
        cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbEmpresa.Location = New System.Drawing.Point(113, 2)
        cbEmpresa.Name = "cbEmpresa"
        cbEmpresa.Size = New System.Drawing.Size(441, 21)
        cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        cbEmpresa.TabIndex = 3
        '
        'cmdFecha
        '
        cmdFecha.BackColor = System.Drawing.SystemColors.Control
        cmdFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdFecha.ForeColor = System.Drawing.SystemColors.ControlText
        cmdFecha.Location = New System.Drawing.Point(559, 1)
        cmdFecha.Name = "cmdFecha"
        cmdFecha.Size = New System.Drawing.Size(51, 23)
        cmdFecha.TabIndex = 2
        cmdFecha.Text = "&Fecha"
        cmdFecha.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.SystemColors.Control
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Label1.Location = New System.Drawing.Point(8, 6)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(98, 13)
        Label1.TabIndex = 4
        Label1.Text = "Selecione Empresa"
        '
        'stBar
        '
        stBar.Location = New System.Drawing.Point(0, 333)
        stBar.Name = "stBar"
        stBar.Size = New System.Drawing.Size(2, 2)
        stBar.StatusStrip = stBar_Control
        '
        'stBar_Control
        '
        stBar_Control.BackColor = System.Drawing.SystemColors.Control
        stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {stBar_Panel1, stBar_Panel2, stBar_Panel3, stBar_Panel4})
        stBar_Control.Location = New System.Drawing.Point(0, 333)
        stBar_Control.Name = "stBar_Control"
        stBar_Control.ShowItemToolTips = True
        stBar_Control.Size = New System.Drawing.Size(620, 22)
        stBar_Control.TabIndex = 0
        '
        'stBar_Panel1
        '
        stBar_Panel1.AutoSize = False
        stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        stBar_Panel1.DoubleClickEnabled = True
        stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        stBar_Panel1.Name = "stBar_Panel1"
        stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        stBar_Panel1.Tag = "MinWidth" & Microsoft.VisualBasic.ChrW(13) & "2000" & Microsoft.VisualBasic.ChrW(10)
        stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        stBar_Panel1.ToolTipText = "DSN (BD) em uso"
        '
        'stBar_Panel2
        '
        stBar_Panel2.AutoSize = False
        stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        stBar_Panel2.DoubleClickEnabled = True
        stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        stBar_Panel2.Name = "stBar_Panel2"
        stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        stBar_Panel2.Tag = "AutoSize" & Microsoft.VisualBasic.ChrW(13) & "1" & Microsoft.VisualBasic.ChrW(10)
        stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        stBar_Panel2.ToolTipText = "Empresa correntemente selecionada"
        '
        'stBar_Panel3
        '
        stBar_Panel3.AutoSize = False
        stBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        stBar_Panel3.DoubleClickEnabled = True
        stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        stBar_Panel3.Name = "stBar_Panel3"
        stBar_Panel3.Size = New System.Drawing.Size(98, 17)
        stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        stBar_Panel3.ToolTipText = "Status do Módulo"
        '
        'MenuStrip1
        '
        MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {mnuArquivo, mnuCadastros, mnuCurric, mnuImpressao, mnuImporta, mnuAjuda})
        MenuStrip1.Location = New System.Drawing.Point(0, 0)
        MenuStrip1.Name = "MenuStrip1"
        MenuStrip1.Size = New System.Drawing.Size(620, 24)
        MenuStrip1.TabIndex = 3
        '
        'mnuArquivo
        '
        mnuArquivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuArqOpc_000, mnuArqOpc_001, mnuArqOpc_002, mnuArqOpc_003, mnuArqOpc_004, mnuArqOpc_005, mnuArqOpc_006})
        mnuArquivo.Name = "mnuArquivo"
        mnuArquivo.Size = New System.Drawing.Size(55, 20)
        mnuArquivo.Text = "&Arquivo"
        '
        'mnuArqOpc_000
        '
        mnuArqOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuArqOpc_000.Name = "mnuArqOpc_000"
        mnuArqOpc_000.Size = New System.Drawing.Size(193, 22)
        mnuArqOpc_000.Text = "Seleção de &Empresa..."
        '
        'mnuArqOpc_001
        '
        mnuArqOpc_001.Name = "mnuArqOpc_001"
        mnuArqOpc_001.Size = New System.Drawing.Size(190, 6)
        '
        'mnuArqOpc_002
        '
        mnuArqOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuArqOpc_002.Name = "mnuArqOpc_002"
        mnuArqOpc_002.Size = New System.Drawing.Size(193, 22)
        mnuArqOpc_002.Text = "&Altera a Senha..."
        '
        'mnuArqOpc_003
        '
        mnuArqOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuArqOpc_003.Name = "mnuArqOpc_003"
        mnuArqOpc_003.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        mnuArqOpc_003.Size = New System.Drawing.Size(193, 22)
        mnuArqOpc_003.Text = "Bloqueia Módulo"
        '
        'mnuArqOpc_004
        '
        mnuArqOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuArqOpc_004.Name = "mnuArqOpc_004"
        mnuArqOpc_004.Size = New System.Drawing.Size(193, 22)
        mnuArqOpc_004.Text = "&Mostra títulos Toolbar"
        '
        'mnuArqOpc_005
        '
        mnuArqOpc_005.Name = "mnuArqOpc_005"
        mnuArqOpc_005.Size = New System.Drawing.Size(190, 6)
        '
        'mnuArqOpc_006
        '
        mnuArqOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuArqOpc_006.Name = "mnuArqOpc_006"
        mnuArqOpc_006.Size = New System.Drawing.Size(193, 22)
        mnuArqOpc_006.Text = "&Sair"
        '
        'mnuCadastros
        '
        mnuCadastros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuCadOpc_000, mnuCadOpc_001, mnuCadOpc_002, mnuCadOpc_003})
        mnuCadastros.Name = "mnuCadastros"
        mnuCadastros.Size = New System.Drawing.Size(66, 20)
        mnuCadastros.Text = "C&adastros"
        '
        'mnuCadOpc_000
        '
        mnuCadOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuCadOpc_000.Name = "mnuCadOpc_000"
        mnuCadOpc_000.Size = New System.Drawing.Size(194, 22)
        mnuCadOpc_000.Text = "&Cursos Formação Escolar"
        '
        'mnuCadOpc_001
        '
        mnuCadOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuCadOpc_001.Name = "mnuCadOpc_001"
        mnuCadOpc_001.Size = New System.Drawing.Size(194, 22)
        mnuCadOpc_001.Text = "&Tipos de Agendamento"
        mnuCadOpc_001.Visible = False
        '
        'mnuCadOpc_002
        '
        mnuCadOpc_002.Name = "mnuCadOpc_002"
        mnuCadOpc_002.Size = New System.Drawing.Size(191, 6)
        '
        'mnuCadOpc_003
        '
        mnuCadOpc_003.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuCadEntrAdmOpc_000, mnuCadEntrAdmOpc_001, mnuCadEntrAdmOpc_002, mnuCadEntrAdmOpc_003, mnuCadEntrAdmOpc_004})
        mnuCadOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuCadOpc_003.Name = "mnuCadOpc_003"
        mnuCadOpc_003.Size = New System.Drawing.Size(194, 22)
        mnuCadOpc_003.Text = "&Entrevista de Admissão"
        '
        'mnuCadEntrAdmOpc_000
        '
        mnuCadEntrAdmOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuCadEntrAdmOpc_000.Name = "mnuCadEntrAdmOpc_000"
        mnuCadEntrAdmOpc_000.Size = New System.Drawing.Size(233, 22)
        mnuCadEntrAdmOpc_000.Text = "&Tipos de Questões"
        '
        'mnuCadEntrAdmOpc_001
        '
        mnuCadEntrAdmOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuCadEntrAdmOpc_001.Name = "mnuCadEntrAdmOpc_001"
        mnuCadEntrAdmOpc_001.Size = New System.Drawing.Size(233, 22)
        mnuCadEntrAdmOpc_001.Text = "&Grupos de Questões"
        '
        'mnuCadEntrAdmOpc_002
        '
        mnuCadEntrAdmOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuCadEntrAdmOpc_002.Name = "mnuCadEntrAdmOpc_002"
        mnuCadEntrAdmOpc_002.Size = New System.Drawing.Size(233, 22)
        mnuCadEntrAdmOpc_002.Text = "&Cadastro de Questões"
        '
        'mnuCadEntrAdmOpc_003
        '
        mnuCadEntrAdmOpc_003.Name = "mnuCadEntrAdmOpc_003"
        mnuCadEntrAdmOpc_003.Size = New System.Drawing.Size(230, 6)
        '
        'mnuCadEntrAdmOpc_004
        '
        mnuCadEntrAdmOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuCadEntrAdmOpc_004.Name = "mnuCadEntrAdmOpc_004"
        mnuCadEntrAdmOpc_004.Size = New System.Drawing.Size(233, 22)
        mnuCadEntrAdmOpc_004.Text = "&Montagem da Ficha de Entrevista"
        '
        'mnuCurric
        '
        mnuCurric.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuCurOpc_000, mnuCurOpc_001, mnuCurOpc_002})
        mnuCurric.HelpContextID = 100400000
        mnuCurric.Name = "mnuCurric"
        mnuCurric.Size = New System.Drawing.Size(67, 20)
        mnuCurric.Text = "&Currículos"
        '
        'mnuCurOpc_000
        '
        mnuCurOpc_000.Checked = True
        mnuCurOpc_000.CheckState = System.Windows.Forms.CheckState.Checked
        mnuCurOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuCurOpc_000.HelpContextID = 100400000
        mnuCurOpc_000.Name = "mnuCurOpc_000"
        mnuCurOpc_000.Size = New System.Drawing.Size(152, 22)
        mnuCurOpc_000.Text = "Co&laboradores..."
        '
        'mnuCurOpc_001
        '
        mnuCurOpc_001.Name = "mnuCurOpc_001"
        mnuCurOpc_001.Size = New System.Drawing.Size(149, 6)
        '
        'mnuCurOpc_002
        '
        mnuCurOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuCurOpc_002.HelpContextID = 100400000
        mnuCurOpc_002.Name = "mnuCurOpc_002"
        mnuCurOpc_002.Size = New System.Drawing.Size(152, 22)
        mnuCurOpc_002.Text = "Ca&ndidatos..."
        '
        'mnuImpressao
        '
        mnuImpressao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuImprOpc_000, mnuImprOpc_001, mnuImprOpc_002})
        mnuImpressao.HelpContextID = 100200000
        mnuImpressao.Name = "mnuImpressao"
        mnuImpressao.Size = New System.Drawing.Size(66, 20)
        mnuImpressao.Text = "&Relatórios"
        '
        'mnuImprOpc_000
        '
        mnuImprOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuImprOpc_000.Name = "mnuImprOpc_000"
        mnuImprOpc_000.Size = New System.Drawing.Size(193, 22)
        mnuImprOpc_000.Text = "&Currículo"
        '
        'mnuImprOpc_001
        '
        mnuImprOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuImprOpc_001.Name = "mnuImprOpc_001"
        mnuImprOpc_001.Size = New System.Drawing.Size(193, 22)
        mnuImprOpc_001.Text = "&Estatísticas Escolaridade"
        '
        'mnuImprOpc_002
        '
        mnuImprOpc_002.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuImprEntrAdmOpc_000, mnuImprEntrAdmOpc_001})
        mnuImprOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuImprOpc_002.Name = "mnuImprOpc_002"
        mnuImprOpc_002.Size = New System.Drawing.Size(193, 22)
        mnuImprOpc_002.Text = "&Entrevista de &Admissão"
        '
        'mnuImprEntrAdmOpc_000
        '
        mnuImprEntrAdmOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuImprEntrAdmOpc_000.Name = "mnuImprEntrAdmOpc_000"
        mnuImprEntrAdmOpc_000.Size = New System.Drawing.Size(222, 22)
        mnuImprEntrAdmOpc_000.Text = "&Emissão da Ficha de Entrevista"
        '
        'mnuImprEntrAdmOpc_001
        '
        mnuImprEntrAdmOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuImprEntrAdmOpc_001.Name = "mnuImprEntrAdmOpc_001"
        mnuImprEntrAdmOpc_001.Size = New System.Drawing.Size(222, 22)
        mnuImprEntrAdmOpc_001.Text = "&Tabulação dos Resultados"
        '
        'mnuImporta
        '
        mnuImporta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuImporOpc_000, mnuImporOpc_001, mnuImporOpc_002})
        mnuImporta.Name = "mnuImporta"
        mnuImporta.Size = New System.Drawing.Size(72, 20)
        mnuImporta.Text = "&Importação"
        '
        'mnuImporOpc_000
        '
        mnuImporOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuImporOpc_000.Name = "mnuImporOpc_000"
        mnuImporOpc_000.Size = New System.Drawing.Size(242, 22)
        mnuImporOpc_000.Text = "&Mapeamento Cargos de Interesse..."
        '
        'mnuImporOpc_001
        '
        mnuImporOpc_001.Name = "mnuImporOpc_001"
        mnuImporOpc_001.Size = New System.Drawing.Size(239, 6)
        '
        'mnuImporOpc_002
        '
        mnuImporOpc_002.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuImporOpcC_000, mnuImporOpcC_001})
        mnuImporOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuImporOpc_002.Name = "mnuImporOpc_002"
        mnuImporOpc_002.Size = New System.Drawing.Size(242, 22)
        mnuImporOpc_002.Text = "Importa Currículos..."
        '
        'mnuImporOpcC_000
        '
        mnuImporOpcC_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuImporOpcC_000.Name = "mnuImporOpcC_000"
        mnuImporOpcC_000.Size = New System.Drawing.Size(152, 22)
        mnuImporOpcC_000.Text = "Banco Access"
        mnuImporOpcC_000.Visible = False
        '
        'mnuImporOpcC_001
        '
        mnuImporOpcC_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuImporOpcC_001.Name = "mnuImporOpcC_001"
        mnuImporOpcC_001.Size = New System.Drawing.Size(152, 22)
        mnuImporOpcC_001.Text = "Arquivo Texto"
        '
        'mnuAjuda
        '
        mnuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuAjuOpc_000, mnuAjuOpc_001, mnuAjuOpc_002})
        mnuAjuda.Name = "mnuAjuda"
        mnuAjuda.Size = New System.Drawing.Size(46, 20)
        mnuAjuda.Text = "Aj&uda"
        '
        'mnuAjuOpc_000
        '
        mnuAjuOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuAjuOpc_000.Name = "mnuAjuOpc_000"
        mnuAjuOpc_000.Size = New System.Drawing.Size(181, 22)
        mnuAjuOpc_000.Text = "&Procurar ajuda sobre..."
        '
        'mnuAjuOpc_001
        '
        mnuAjuOpc_001.Name = "mnuAjuOpc_001"
        mnuAjuOpc_001.Size = New System.Drawing.Size(178, 6)
        '
        'mnuAjuOpc_002
        '
        mnuAjuOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mnuAjuOpc_002.Name = "mnuAjuOpc_002"
        mnuAjuOpc_002.Size = New System.Drawing.Size(181, 22)
        mnuAjuOpc_002.Text = "&Sobre o Mitadex..."
        '
        'stBar_Panel4
        '
        stBar_Panel4.AutoSize = False
        stBar_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        stBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        stBar_Panel4.DoubleClickEnabled = True
        stBar_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        stBar_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        stBar_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        stBar_Panel4.Name = "stBar_Panel4"
        stBar_Panel4.Size = New System.Drawing.Size(98, 17)
        stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        stBar_Panel4.ToolTipText = "Versão do Módulo"
        '
        'MDICurriculo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(620, 355)
        Me.Controls.Add(stBar)
        Me.Controls.Add(picSelEmp)
        Me.Controls.Add(Toolbar_Control)
        Me.Controls.Add(Toolbar)
        Me.Controls.Add(MenuStrip1)
        Me.Controls.Add(stBar_Control)
        Me.HelpContextID = 100000000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(147, 186)
        Me.MainMenuStrip = MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(636, 394)
        Me.Name = "MDICurriculo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CR Currículos V.8.0"
        Me.Controls.SetChildIndex(stBar_Control, 0)
        Me.Controls.SetChildIndex(MenuStrip1, 0)
        Me.Controls.SetChildIndex(Toolbar, 0)
        Me.Controls.SetChildIndex(Toolbar_Control, 0)
        Me.Controls.SetChildIndex(picSelEmp, 0)
        Me.Controls.SetChildIndex(stBar, 0)
        CType(ImageList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Toolbar, System.ComponentModel.ISupportInitialize).EndInit()
        Toolbar_Control.ResumeLayout(False)
        Toolbar_Control.PerformLayout()
        CType(picSelEmp, System.ComponentModel.ISupportInitialize).EndInit()
        picSelEmp.ResumeLayout(False)
        picSelEmp.PerformLayout()
        CType(stBar, System.ComponentModel.ISupportInitialize).EndInit()
        stBar_Control.ResumeLayout(False)
        stBar_Control.PerformLayout()
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
