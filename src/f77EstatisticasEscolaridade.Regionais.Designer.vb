Partial Class f77EstatisticasEscolaridade
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents SSTab2 As VBLibrary.VB6SSTab
	Public WithEvents SSTab2_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents txRegionalI As VBLibrary.VB6TextBox
	Public WithEvents lstRegionalI As VBLibrary.VB6CheckedListBox
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents SSTab2_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents lstRegionalII As VBLibrary.VB6CheckedListBox
	Public WithEvents txRegionalII As VBLibrary.VB6TextBox
	Public WithEvents SSTab2_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents lstRegionalIII As VBLibrary.VB6CheckedListBox
	Public WithEvents txRegionalIII As VBLibrary.VB6TextBox
	Public WithEvents SSTab2_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents lstRegionalIV As VBLibrary.VB6CheckedListBox
	Public WithEvents txRegionalIV As VBLibrary.VB6TextBox
	Public WithEvents SSTab2_TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents lstRegionalV As VBLibrary.VB6CheckedListBox
	Public WithEvents txRegionalV As VBLibrary.VB6TextBox
	Public WithEvents Label14 As VBLibrary.VB6Label
#End Region 
End Class
