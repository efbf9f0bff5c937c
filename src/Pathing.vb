' Converts a path that starts with a mapped drive letter into its network share form by asking the
' Windows networking API which remote name the drive points to; any other input comes back
' unchanged.
Imports System.Runtime.InteropServices
Imports VBLibrary.VBUtil
Module Pathing
    Public Declare Unicode Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnection" ( _
        <MarshalAs(UnmanagedType.LPTStr)> ByVal localName As String, _
        <MarshalAs(UnmanagedType.LPTStr)> ByVal remoteName As System.Text.StringBuilder, _
        ByRef length As Integer) As Integer


    Function GetUNCPath2(ByVal originalPath As String) As String
        Dim sLocalDrive As String
        Dim remoteName As System.Text.StringBuilder = New System.Text.StringBuilder(512)
        Dim length As Integer = remoteName.Capacity
        ' A path shorter than two characters cannot start with a drive letter, so it is returned
        ' as given.
        If originalPath.Length < 2 Then GoTo ReturnPath
        Dim ch As Char = originalPath(0)

        If originalPath(1) <> ":"c _
        OrElse ( _
            Not (ch >= "a"c AndAlso ch <= "z"c) _
        AndAlso Not (ch >= "A"c AndAlso ch <= "Z"c) _
        ) Then GoTo ReturnPath

        ' Check for connected drive.
        sLocalDrive = originalPath.Substring(0, 2)
        ' A nonzero result, as for a local disk or an unmapped letter, falls back to the original
        ' path.
        If WNetGetConnection(sLocalDrive, remoteName, length) <> 0 Then GoTo ReturnPath

        Dim dirInfo As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(originalPath)
        Dim fullPath As String = System.IO.Path.GetFullPath(originalPath)
        Dim pathRoot As String = System.IO.Path.GetPathRoot(originalPath)

        Dim filesystemInfoPart As String
        ' For "Z:\docs\a.txt" the root "Z:\" trims to "Z:", length 2, giving "\docs\a.txt", so the
        ' leading separator stays for joining onto the share name.
        filesystemInfoPart = fullPath.Substring(pathRoot.TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar).Length)

        GetUNCPath2 = (remoteName.ToString().Trim()) & filesystemInfoPart
        Exit Function

        ' Not a connected drive letter: return the path as is.
ReturnPath:
        GetUNCPath2 = originalPath

    End Function

End Module
