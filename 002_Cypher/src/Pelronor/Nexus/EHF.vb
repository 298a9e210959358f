Imports Microsoft.Win32
Imports System.IO

Namespace Pelronor.Nexus
Public Class EHF

    ''' <summary>
    ''' Builds a file name from a short code for the app plus the version with its dots removed, so
    ''' "Sight" and "1.2.3" give "si_123.ehf". With Display True only that name is returned, without
    ''' checking the file. Otherwise the full path is returned if the file exists, and Nothing if it
    ''' does not.
    ''' </summary>
    Public Shared Function GetEHF(ByVal AppNameSTR As String, ByVal AppVerSTR As String, Optional ByVal Display As Boolean = False) As String
        Try
            'Display does not check to see if it exists.. it only gets the filename. :]

            Dim EHF_Dir As String = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", "C:\Program Files\Pelronor\Launcher\") & "\EHF\"
            Dim FileSTR As String = Nothing

            If Directory.Exists(EHF_Dir) Then
                ' An unlisted name leaves FileSTR as Nothing, and appending "_" to Nothing gives
                ' "_", so the result becomes, for example, "_123.ehf".
                Select Case AppNameSTR.ToLower
                    Case "clocked" : FileSTR = "cl"
                    Case "launcher" : FileSTR = "la"
                    Case "milestone archiver" : FileSTR = "ma"
                    Case "sight" : FileSTR = "si"
                    Case "unit converter" : FileSTR = "uc"
                    Case "vflash card" : FileSTR = "vfc"
                    Case "wallpaper switcher" : FileSTR = "ws"
                End Select
                FileSTR &= "_"
                FileSTR &= AppVerSTR.Replace(".", "")
                FileSTR &= ".ehf"
                Dim EHF As String = EHF_Dir & FileSTR
                If Display = False Then
                    If File.Exists(EHF) Then
                        Return EHF
                    Else
                        Return Nothing
                    End If
                Else
                    Return FileSTR
                End If
            Else : Return Nothing
            End If
        Catch ex As Exception
            ' Any exception, such as a Nothing AppNameSTR failing at ToLower, returns the error
            ' message text instead of a path. Callers therefore cannot detect a failure just by
            ' checking for Nothing.
            GetEHF = ErrorToString()
        End Try
    End Function

End Class
End Namespace
