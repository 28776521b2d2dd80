Option Strict On

''' <summary>
''' Drives the main window as a user does: type the path, press Apply, let the timer tick.
''' </summary>
Friend Module Window
	Friend ReadOnly Green As Integer = ColorTranslator.FromOle(&HFF00&).ToArgb()
	Friend ReadOnly Grey As Integer = ColorTranslator.FromOle(&H808080).ToArgb()

	Friend Function ApplyAndTick(ByVal path As String) As oFmSho
		Dim form As New oFmSho
		form.Show()
		form.oTxFolder.Text = path
		form.oPbApply.PerformClick()
		Dim until As Date = Now.AddSeconds(1)
		While Now < until
			Application.DoEvents()
			Threading.Thread.Sleep(10)
		End While
		Return form
	End Function

	Friend Function ValveColors(ByVal form As oFmSho) As Integer()
		Return {form.oLbHv(1).BackColor.ToArgb(), form.oLbHv(2).BackColor.ToArgb(), form.oLbHv(3).BackColor.ToArgb()}
	End Function
End Module
