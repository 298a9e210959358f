Namespace My
Partial Friend Class MyApplication

	Protected Friend Sub UC_Startup() Handles Me.Startup
		UC_OpenEPF(My.Application.CommandLineArgs)
	End Sub
	Private Sub UC_Fail() Handles Me.UnhandledException
		MessageBox.Show("Unit Converter suffered a fatal error and will now close.", My.Forms.main.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End
	End Sub

	''' <summary>A second start hands its own arguments to this instance, which opens its file.</summary>
	Protected Friend Sub UC_SNI(ByVal sender As Object, ByVal e As ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
		UC_OpenEPF(e.CommandLine)
	End Sub

	''' <summary>Imports the .epf file that a start names into the window.</summary>
	Private Sub UC_OpenEPF(ByVal CommandLineArgs As IList(Of String))
		' Only the first argument is checked, and the ".epf" match is case-sensitive.
		If CommandLineArgs.Count > 0 AndAlso CommandLineArgs(0).EndsWith(".epf") _
			AndAlso FileIO.FileSystem.FileExists(CommandLineArgs(0)) Then
			' My.Forms.main is the same default instance later set as MainForm, so the file
			' loads into the shown window.
			My.Forms.main.Read_EPF(CommandLineArgs(0), "")
		End If
	End Sub

End Class
End Namespace
