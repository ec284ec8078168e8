' Turns a path on a network-mapped drive letter into its UNC form: Windows is asked for the
' drive's remote share, and the rest of the full path is appended to it. Any other path comes back
' unchanged.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

Module Pathing
    <DllImport("mpr.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function WNetGetConnection( _
      <MarshalAs(UnmanagedType.LPTStr)> ByVal localName As String, _
      <MarshalAs(UnmanagedType.LPTStr)> ByVal remoteName As StringBuilder, _
      ByRef length As Integer) As Integer
    End Function

    Public Function GetUNCPath2(ByVal originalPath As String) As String
        Dim sb As New System.Text.StringBuilder(512)
        ' The buffer's capacity goes in as the length; WNetGetConnection receives it by reference.
        Dim size As Integer = sb.Capacity

        ' Check if drive is a network drive, and if so, 
        ' get the UNC path for it
        If originalPath.Length >= 2 AndAlso originalPath(1) = CChar(":") Then
            Dim c As Char = originalPath(0)
            If (c >= "a"c AndAlso c <= "z"c) OrElse (c >= "A"c AndAlso c <= "Z"c) Then
                ' Only the "X:" drive part is passed; any nonzero result falls through to return
                ' the original path.
                Dim error1 As Integer = WNetGetConnection(originalPath.Substring(0, 2), sb, size)
                If error1 = 0 Then
                    Dim dirInfo As New DirectoryInfo(originalPath)
                    ' Example: with Z: mapped to \\srv\share, "Z:\docs\a.txt" leaves "docs\a.txt",
                    ' which is combined into "\\srv\share\docs\a.txt".
                    Dim remainingPath As String = Path.GetFullPath(originalPath).Substring(Path.GetPathRoot(Path.GetFullPath(originalPath)).Length)
                    Return Path.Combine(sb.ToString().Trim(), remainingPath)
                End If
            End If
        End If
        Return originalPath
    End Function

End Module
