Option Strict Off

Imports System.IO
Imports System.Reflection

''' <summary>
''' mmLib keeps its mode and its open files for the whole process, so every test here uses one
''' folder.
''' </summary>
Public Class FolderTests
	Private Shared ReadOnly folder As String = CreateFolder()

	Private Shared Function CreateFolder() As String
		' A fresh GUID folder under the temp path keeps runs apart, and it ends in a separator
		' because file names are appended to it directly, as in folder & "Opi.mem".
		Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "shearsho-" & Guid.NewGuid().ToString("N")) & "/"
		Directory.CreateDirectory(path)
		Return path
	End Function

	''' <summary>
	''' Reads the block header at record position 1 through a shared read handle, so it works while
	''' mmLib still holds the file open.
	''' </summary>
	Private Shared Function ReadHeader(ByVal name As String) As mmLib.utBlockHeader
		Dim header As mmLib.utBlockHeader
		Dim f As Integer = FreeFile()
		FileOpen(f, folder & name, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
		FileGet(f, header, 1)
		FileClose(f)
		Return header
	End Function

	<Fact>
	Public Sub SetThenGetRoundTripsTheBlockAndStampsTheHeader()
		Dim written As oMdDic.utOpi
		written.iStpEmgTou = 1
		written.rTabSpdTar = 2.5
		written.iCutReqTou = 3
		mmLib.init(folder)

		mmLib.SetOpi(written)
		' Two Sets in a row let the headers be compared: each Set raises jXferCntr by one and
		' stamps revision 117 and the user name.
		Dim first As mmLib.utBlockHeader = ReadHeader("Opi.mem")
		mmLib.SetOpi(written)
		Dim second As mmLib.utBlockHeader = ReadHeader("Opi.mem")
		Dim read As oMdDic.utOpi
		mmLib.GetOpi(read)

		Assert.Equal(written, read)
		Assert.Equal(117.0F, second.rDDRev)
		Assert.Equal(first.jXferCntr + 1, second.jXferCntr)
		Assert.Equal(Environment.UserName, second.aUser.Trim())
	End Sub

	Private Shared Function KtoP(ByVal form As oFmSho, ByVal coord As Integer, ByVal k As Single) As Integer
		' KtoP is private, so it is called by reflection; coord 0 gives an x pixel and coord 1 a y
		' pixel for the value k.
		Return GetType(oFmSho).GetMethod("KtoP", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {coord, k})
	End Function

	Private Shared Function ScreenPixel(ByVal form As Form, ByVal x As Integer, ByVal y As Integer) As Integer
		' Copies the one screen pixel under a point of the form's client area and returns its
		' colour as ARGB.
		Using shot As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(shot)
			g.CopyFromScreen(form.PointToScreen(New Point(x, y)), Point.Empty, shot.Size)
			Return shot.GetPixel(0, 0).ToArgb()
		End Using
	End Function

	<Fact>
	Public Sub ApplyWithAFolderDrawsTheBlocksOnEveryTick()
		Dim opi As oMdDic.utOpi
		Dim plc As oMdDic.utPlc
		Dim sim As oMdDic.utSim
		sim.Initialize()
		plc.bShrHcv002 = True
		sim.bShrPho(2) = True
		sim.uHead.rLft = 60 : sim.uHead.rWid = 20 : sim.uHead.bVis = True
		sim.uTail.rLft = -150 : sim.uTail.rWid = 40 : sim.uTail.bVis = True
		sim.rShrAngMea = 0.5
		mmLib.init(folder)
		' FilePut keeps the last record in its buffer until the next write moves the file
		' position, so each block is written twice to put the first copy on disk.
		For i As Integer = 1 To 2
			mmLib.SetOpi(opi)
			mmLib.SetPlc(plc)
			mmLib.SetSim(sim)
		Next

		Using form As oFmSho = Window.ApplyAndTick(folder)
			Assert.Equal({Grey, Green, Grey}, Window.ValveColors(form))
			Assert.False(form.oLnPcTop(2).Visible)
			Assert.Equal(form.BackColor, form.oLbBotPc(2).BackColor)
			Assert.True(form.oLnPcTop(1).Visible)
			Assert.NotEqual(form.BackColor, form.oLbBotPc(1).BackColor)
			Assert.True(form.oLbHead.Visible)
			Assert.Equal(KtoP(form, 0, 60), form.oLbHead.Left)
			Assert.Equal(KtoP(form, 0, 80) - KtoP(form, 0, 60), form.oLbHead.Width)
			Assert.Equal(KtoP(form, 0, -110) - KtoP(form, 0, -150), form.oLbTail.Width)
			' The crank line at 0.5 rad is drawn and the one at the start angle 0 is erased.
			Assert.Equal(Color.Cyan.ToArgb(), ScreenPixel(form, KtoP(form, 0, 5 * Math.Sin(0.5)), KtoP(form, 1, -50 + 5 * Math.Cos(0.5))))
			Assert.Equal(form.BackColor.ToArgb(), ScreenPixel(form, KtoP(form, 0, 0), KtoP(form, 1, -45)))
		End Using
	End Sub

	<Fact>
	Public Sub AGetOfAWrongRevisionIsPublishedByTheNextSetOnly()
		Dim opi As oMdDic.utOpi
		Dim plc As oMdDic.utPlc
		mmLib.init(folder)
		mmLib.SetOpi(opi)
		mmLib.SetOpi(opi)
		Using file As New FileStream(folder & "Opi.mem", FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
			' Overwrites the header's first four bytes, rDDRev, with 116, so the next GetOpi meets
			' a wrong revision.
			file.Write(BitConverter.GetBytes(116.0F), 0, 4)
		End Using

		mmLib.GetOpi(opi)
		mmLib.SetPlc(plc)
		' The first SetPlc after that Get carries the error, naming block Opi with code 14, and
		' the two further Sets carry it cleared.
		Dim flagged As mmLib.utBlockHeader = ReadHeader("Plc.mem")
		mmLib.SetPlc(plc)
		mmLib.SetPlc(plc)
		Dim cleared As mmLib.utBlockHeader = ReadHeader("Plc.mem")

		' aErrBlk is a fixed-length text field, so nulls and spaces are trimmed before comparing.
		Assert.Equal("Opi", flagged.aErrBlk.Trim(ChrW(0), " "c))
		Assert.Equal(14, flagged.jErrCod)
		Assert.Equal("", cleared.aErrBlk.Trim(ChrW(0), " "c))
		Assert.Equal(0, cleared.jErrCod)
	End Sub
End Class
