 'TITLE:     tabSimb Structure
 'PURPOSE:   This structure holds information about every table/field
 '           that is affected in the current screen.

Structure TD_tabSimb
    Implements System.ICloneable

    Public tabela As VBLibrary.VB6FixedString
    Public Chave As VBLibrary.VB6FixedString

    ''' <summary>
    ''' A structure cannot declare a parameterless constructor, so the Boolean is ignored and
    ''' only triggers field setup.
    ''' </summary>
    Public Sub New(ByVal dummyArg As Boolean)
        InitializeUDT()
    End Sub

    Public Sub InitializeUDT()
        ' Both fields hold 30 characters.
        tabela = New VBLibrary.VB6FixedString(30)
        Chave = New VBLibrary.VB6FixedString(30)
    End Sub

    Public Function Clone() As TD_tabSimb
        Dim o As TD_tabSimb = Me
        o.tabela = tabela.Clone()
        o.Chave = Chave.Clone()
        Return o
    End Function

    Private Function ICloneable_Clone() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function
End Structure
