Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' The install folder (bin/ at the checkout's root) registered as the installer registers it, so
''' that the programs and the tests find Cypher.dll, EFH.exe, Launcher.exe and Converter.exe there.
''' </summary>
Public Module Installed
    Public ReadOnly CoreSTR As String = Register()

    Private Function Register() As String
        Dim Dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(Dir.FullName, "Pelronor.sln"))
            Dir = Dir.Parent
        Loop
        Dim Core As String = Path.Combine(Dir.FullName, "bin") & Path.DirectorySeparatorChar
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", Core)
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "InstallSTR", Core)
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor\Launcher", "Unit Converter", Core & "Converter.exe")
        ' Mono writes a registry change to disk a few seconds later; the programs that the tests start
        ' read it from there.
        Registry.LocalMachine.OpenSubKey("SOFTWARE\Pelronor\Launcher").Flush()
        Registry.LocalMachine.OpenSubKey("SOFTWARE\Pelronor").Flush()
        Return Core
    End Function

    ''' <summary>Cypher.dll as its callers load it: from the registered folder.</summary>
    Public Function CypherType(ByVal Name As String) As Type
        Return Reflection.Assembly.LoadFrom(CoreSTR & "Cypher.dll").GetType(Name)
    End Function
End Module
