' Stand-in for the registry component CRRegMgr80, on Microsoft.Win32.Registry (Mono keeps the
' registry in files). Values live under <hive>\CR_PermanentKey\CR_SubKey\<section>.
Imports Microsoft.Win32

Namespace CRRegMgr80

    Public Enum crEnumTipoHKEY
        CR_HKEY_CURRENT_USER = 1
        HKEY_LOCAL_MACHINE = 2
    End Enum

    Public Class CRRegistro
        Public Property CR_HKEY As crEnumTipoHKEY = crEnumTipoHKEY.CR_HKEY_CURRENT_USER
        Public Property CR_PermanentKey As String = ""
        Public Property CR_SubKey As String = ""

        Private mChaves As String() = New String() {}

        Private Function Raiz() As RegistryKey
            Return If(CR_HKEY = crEnumTipoHKEY.HKEY_LOCAL_MACHINE, Registry.LocalMachine, Registry.CurrentUser)
        End Function

        Private Function Caminho(secao As String) As String
            Dim partes As New List(Of String)
            For Each p As String In {CR_PermanentKey, CR_SubKey, secao}
                If Not String.IsNullOrEmpty(p) Then partes.Add(p.Trim("\"c))
            Next
            Return String.Join("\", partes)
        End Function

        ' Writes valor as a string value named chave; creates the key when needed.
        Public Function CR_GravaValor(secao As String, chave As String, valor As String) As Boolean
            Using k As RegistryKey = Raiz().CreateSubKey(Caminho(secao))
                k.SetValue(chave, If(valor, ""))
            End Using
            Return True
        End Function

        ' The value named chave; "" when the key or the value does not exist.
        Public Function CR_LeValor(secao As String, chave As String) As String
            Using k As RegistryKey = Raiz().OpenSubKey(Caminho(secao))
                If k Is Nothing Then Return ""
                Dim v As Object = k.GetValue(chave)
                Return If(v Is Nothing, "", CStr(v))
            End Using
        End Function

        ' Loads the names of the sub-keys of CR_PermanentKey\CR_SubKey\subkey for CR_GetChave;
        ' False when that key does not exist.
        Public Function CR_ListaChaves(subkey As String) As Boolean
            mChaves = New String() {}
            Using k As RegistryKey = Raiz().OpenSubKey(Caminho(subkey))
                If k Is Nothing Then Return False
                mChaves = k.GetSubKeyNames()
            End Using
            Return True
        End Function

        ' Name number i of the list loaded by CR_ListaChaves, counted from 0 as f76Login reads it
        ' (i = 0, 1, ... until ""); "" past the end.
        Public Function CR_GetChave(i As Short) As String
            If i < 0 OrElse i >= mChaves.Length Then Return ""
            Return mChaves(i)
        End Function
    End Class

End Namespace
