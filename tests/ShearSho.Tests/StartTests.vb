Option Strict On

Public Class StartTests

	<Fact>
	Public Sub MainOpensTheWindowWithItsSizeAndRevision()
		Dim size As Size
		Dim title As String = Nothing
		' Main blocks in the message loop until its window closes, so an Idle handler records the
		' size and title and then closes the form to let Main return.
		Dim look As EventHandler = Sub(sender, e)
			If Application.OpenForms.Count = 0 Then Return
			Dim form As Form = Application.OpenForms(0)
			size = form.Size
			title = form.Text
			form.Close()
		End Sub
		AddHandler Application.Idle, look
		Try
			oFmSho.Main()
		Finally
			RemoveHandler Application.Idle, look
		End Try

		' The expected revision is the assembly's file major version.
		Dim rev As Integer = FileVersionInfo.GetVersionInfo(GetType(oFmSho).Assembly.Location).FileMajorPart
		Assert.Equal(New Size(700, 350), size)
		Assert.EndsWith(" - - - Rev " & rev, title)
	End Sub
End Class
