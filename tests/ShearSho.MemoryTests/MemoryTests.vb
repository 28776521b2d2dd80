Option Strict Off

''' <summary>
''' mmLib never leaves common-memory mode once in it, so these tests run in their own assembly,
''' apart from the file-mode tests.
''' </summary>
Public Class MemoryTests

	<Fact>
	Public Sub ApplyWithAnEmptyPathDrawsTheArea()
		' The Opi and Plc blocks stay all zero apart from the one flag set below, and sim is
		' initialized before its photo-cell array is indexed.
		Dim opi As oMdDic.utOpi
		Dim plc As oMdDic.utPlc
		Dim sim As oMdDic.utSim
		sim.Initialize()
		plc.bShrHcv001 = True
		sim.bShrPho(3) = True
		sim.uHead.bVis = True
		' An empty folder selects the common-memory area, so the blocks pass through memory and
		' not through files.
		mmLib.init("")
		mmLib.SetOpi(opi)
		mmLib.SetPlc(plc)
		mmLib.SetSim(sim)

		Using form As oFmSho = Window.ApplyAndTick("")
			Assert.Equal({Green, Grey, Grey}, Window.ValveColors(form))
			Assert.False(form.oLnPcTop(3).Visible)
			Assert.True(form.oLnPcTop(2).Visible)
			Assert.True(form.oLbHead.Visible)
		End Using
	End Sub

	<Fact>
	Public Sub TwoViewsOfOneNameShareItsContentsUnderALock()
		' Two views opened under one name see one area, so what one writes the other reads back.
		Dim writer As New MMVb("ShearShoTests", 4096, 1, 1000)
		Dim reader As New MMVb("ShearShoTests", 4096, 1, 1000)

		writer.sinArray = New Single() {1.5F, -2.25F, 1000.0F}
		Assert.Equal(New Single() {1.5F, -2.25F, 1000.0F}, reader.sinArray)
		writer.int = -7
		Assert.Equal(-7, reader.int)
	End Sub

	<Fact>
	Public Sub ANameThatCannotBeMappedThrowsItsCodeAndText()
		Dim e As MMVbException = Assert.Throws(Of MMVbException)(Sub()
			Dim view As New MMVb("no/such/area", 0)
		End Sub)

		Assert.NotEqual(0, e.errorCode)
		Assert.Contains("cannot be mapped", e.Message)
	End Sub
End Class
