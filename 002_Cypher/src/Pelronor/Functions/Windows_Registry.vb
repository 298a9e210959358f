Imports Microsoft.Win32

Namespace Pelronor.Functions
Public Class Windows_Registry

    ''' <summary>
    ''' Loc is a path under HKEY_CURRENT_USER. On Error Resume Next skips errors such as Loc not
    ''' existing, and the result turns True only on a name match, so any failure yields False.
    ''' </summary>
    Public Shared Function KeyExists(ByVal Loc As String, ByVal SubKeyName As String) As Boolean
        On Error Resume Next
        Dim SubKeyNames() As String = Registry.CurrentUser.OpenSubKey(Loc).GetSubKeyNames()

        For Each KeyName In SubKeyNames
            ' Key names are compared as the registry compares them, without regard to case.
            If String.Equals(KeyName, SubKeyName, StringComparison.OrdinalIgnoreCase) Then
                KeyExists = True
            End If
        Next
        Return KeyExists
    End Function

    ''' <summary>
    ''' A value counts as existing only if its name is listed under Loc and GetValue returns
    ''' something for it. A missing key or name yields False.
    ''' </summary>
    Public Shared Function ValueExists(ByVal Loc As String, ByVal Val As String) As Boolean
        On Error Resume Next
        Dim ValueNames() As String = Registry.CurrentUser.OpenSubKey(Loc).GetValueNames
        For Each ValueName In ValueNames
            If ValueName = Val Then
                If Registry.CurrentUser.OpenSubKey(Loc).GetValue(Val, Nothing) Is Nothing Then
                    ValueExists = False
                Else
                    ValueExists = True
                End If
                ' Exit Function returns the flag just set, ending the search at the first matching
                ' name.
                Exit Function
            End If
        Next
        Return ValueExists
    End Function

End Class
End Namespace
