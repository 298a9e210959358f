Namespace My
Partial Friend Class MyApplication

	Protected Friend Sub UC_Startup() Handles Me.Startup
		With My.Application
			' Only the first argument is checked, and the ".epf" match is case-sensitive.
			If .CommandLineArgs.Count > 0 AndAlso CommandLineArgs(0).EndsWith(".epf") _
				AndAlso FileIO.FileSystem.FileExists(.CommandLineArgs(0)) Then
				' My.Forms.main is the same default instance later set as MainForm, so the file
				' loads into the shown window.
				My.Forms.main.Read_EPF(CommandLineArgs(0), "")
			End If
		End With
	End Sub
	Private Sub UC_Fail() Handles Me.UnhandledException
		MessageBox.Show("Unit Converter suffered a fatal error and will now close.", My.Forms.main.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End
	End Sub

	''' <summary>A second start hands its own arguments to this instance, which opens its file.</summary>
	Protected Friend Sub UC_SNI(ByVal sender As Object, ByVal e As ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
		If e.CommandLine.Count > 0 AndAlso e.CommandLine(0).EndsWith(".epf") AndAlso FileIO.FileSystem.FileExists(e.CommandLine(0)) Then
			My.Forms.main.Read_EPF(e.CommandLine(0), "")
		End If
	End Sub

End Class
End Namespace
