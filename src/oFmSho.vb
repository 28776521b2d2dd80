' Animates a shear line on a Windows form: clicking Apply passes the folder text to mmLib.init and
' starts the timer, and each tick copies the operator, PLC and simulation records from mmLib into
' umOpi, umPlc and umSim and redraws from them. Positions are held in logical units and turned
' into pixels by KtoP. KtoP's scale kBounds is set in the Load handler, so Load must run before
' any drawing. The first tick runs smInit and then smShowStatic, which needs the widths smInit
' sets. Every tick then moves the slab pieces, photocells, crank line, knives and valve lamps.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class oFmSho

	''' <summary>
	''' Shared default instance, created lazily by DefInstance or claimed by the start-up form's
	''' first instance in the constructor.
	''' </summary>
	Private Shared m_vb6FormDefInstance As oFmSho
	''' <summary>
	''' True only while the DefInstance getter is constructing, so the new form registers itself as
	''' the default.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean

	<STAThread()> _
	Public Shared Sub Main()

		' Main is declared in this class, so the form built here passes the entry-point check in
		' the constructor and becomes the default instance.
		System.Windows.Forms.Application.Run(New oFmSho)

	End Sub

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' The Catch swallows any failure of the entry-point lookup, leaving the default
				' instance unset.
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		' umSim.Initialize runs before InitializeComponent, ahead of any designer code.
		umSim.Initialize()
		InitializeComponent()
	End Sub

	Public Shared Property DefInstance() As oFmSho
		Get
			' A disposed default form is replaced, so a closed form is never handed back.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New oFmSho
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As oFmSho)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	''' <summary>
	''' The three records are overwritten from mmLib at the start of every tick.
	''' </summary>
	Dim umOpi As oMdDic.utOpi
	Dim umPlc As oMdDic.utPlc
	Dim umSim As oMdDic.utSim

	''' <summary>
	''' Single-precision approximation of pi, used to wrap the crank angle.
	''' </summary>
	Const pi As Single = 3.14159
	Const cgSlabThickness As Double = 5.5
	Const cgPlaten As Short = 16

		
    Private cRollRadius As Integer
    Private lRollColor As Integer
    Private cRollSpacing As Integer
    Private cRollX1 As Integer
    Private cRollX2 As Integer
    Private kRollN1 As Integer
    Private kRollN2 As Integer
    Private cCrankRad As Integer
    Private cBotStop As Integer
    Private cTopStop As Integer
            
    Private cxPc(4) As Integer
    ''' <summary>
    ''' Pixel rectangle as left, top, width, height; it sets the form bounds and is also the pixel
    ''' extent KtoP maps onto.
    ''' </summary>
    Private pBounds() As Integer = {0, 0, 700, 350}
    ''' <summary>
    ''' Logical extent as left x, top y, right x, bottom y. Y runs from +100 at the top to -100 at
    ''' the bottom, so larger logical y means a smaller pixel y.
    ''' </summary>
    Private kBounds(4) As Single

	''' <summary>
	''' Linear map from logical to pixel, with coord 0 for x and 1 for y; any other coord returns 0.
	''' With the y range 100 to -100 over 350 pixels, K = 0 gives 175 and K = -100 gives 350. The
	''' Single result is rounded to Integer.
	''' </summary>
	Private Function KtoP(ByVal coord As Integer, ByVal K As Single) As Integer
		' --- Return Pixels from K
		If coord = 0 Then
			KtoP = (pBounds(2) - pBounds(0)) * (K - kBounds(0)) / (kBounds(2) - kBounds(0))
		ElseIf coord = 1 Then
			KtoP = (pBounds(3) - pBounds(1)) * (K - kBounds(1)) / (kBounds(3) - kBounds(1))
		End If
	End Function
	
	Private Sub oFmSho_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Static h As Single

        ' Width-to-height ratio of the designer-sized form, taken before SetBounds resizes it. It
        ' widens the logical x range so x and y share one scale.
        h = VB6.PixelsToTwipsX(Me.Width) / VB6.PixelsToTwipsY(Me.Height)

		
        kBounds(0) = -100 * h
        kBounds(1) = 100
        kBounds(2) = 100 * h
        kBounds(3) = -100

       
        Me.SetBounds(pBounds(0), pBounds(1), pBounds(2), pBounds(3))

        Me.Text = Me.Text & " - - - Rev " & VB6.Format(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart, "0")
     
	End Sub

	Private Sub oPbApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles oPbApply.Click
		' The timer only starts after init, so no tick reads from mmLib before it has been given
		' the folder.
		mmLib.init((oTxFolder.Text))
        Me.oTm.Enabled = True
    End Sub
	
	Private Sub oTm_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles oTm.Tick
		
		Static kFirstTimeDone As Boolean
		
		mmLib.GetOpi(umOpi)
		mmLib.GetPlc(umPlc)
		mmLib.GetSim(umSim)
		
		' --- First Time
		
		If kFirstTimeDone = False Then
			smInit()
			smShowStatic()
			kFirstTimeDone = True
		End If
		
		
		smShowHead()
		
		smShowBody()
		
		smShowTail()
		
		smShowFoto()
		
		smShowNife()
		
		smShowValves()
		
	End Sub

	Private Sub smInit()
		' --------------------------------- smInit
		
		
		cRollRadius = 6
		lRollColor = 128
		cRollSpacing = 30
		cRollX1 = -82
		cRollX2 = 70
		kRollN1 = 3
		kRollN2 = 3
		cBotStop = -2
		cTopStop = 23
		cCrankRad = 10
		
		' The pixel width for a logical width w is KtoP(0, w) minus KtoP(0, 0), which makes it
		' independent of the x offset.
		oPcTop.Width = KtoP(0, 38) - KtoP(0, 0)
		oPcBot.Width = KtoP(0, 28) - KtoP(0, 0)
		oPcPlaten.Width = KtoP(0, 35) - KtoP(0, 0)
		
		cxPc(1) = -125
		cxPc(2) = -18
		cxPc(3) = 18
		cxPc(4) = 125
		
		' --- Ready
	End Sub

	Private Sub smShowBody()
		
		' With h = 2, rLft = -50 and rWid = 100, the left edge maps to 262.5, rounded to 262, and
		' the right edge to 437.5, rounded to 438, giving a width of 176 pixels.
		Dim new_right As Integer = KtoP(0, umSim.uBody.rWid + umSim.uBody.rLft)
		Dim new_left As Integer = KtoP(0, umSim.uBody.rLft)
		
		oLbBody.Width = new_right - new_left
		oLbBody.Left = new_left
	End Sub

	Private Sub smShowFoto()
		' --------------------------------- smShowFoto
		
		Static ix As Integer
		
		Static kFirstTimeDone As Boolean
		
		For ix = 1 To 4
			
			
			' This static flag is separate from the tick's flag, so the lines are placed only on
			' this method's first call, while the colours update every call.
			If kFirstTimeDone = False Then
				
				Dim new_left As Integer = KtoP(0, cxPc(ix))
				Dim new_top As Integer = KtoP(1, oLbBody.Height)
				
				oLnPcTop(ix).SetBounds(new_left, new_top, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
				
				' --- Now Bot
				
				new_top = oLnPcBot(ix).Location.Y
				
				' The bottom line is lifted by twice the body height from its designer position.
				new_top = new_top - oLbBody.Height * 2
				
				oLnPcBot(ix).SetBounds(new_left, new_top, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
				
			End If
			
			
			' When bShrPho is set, the top line is hidden and only the top label keeps the
			' highlight colour. Otherwise both labels take that colour and the line is shown.
			If umSim.bShrPho(ix) Then
				oLbBotPc(ix).BackColor = Me.BackColor
				oLbTopPc(ix).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
				oLnPcTop(ix).Visible = False
			Else
				oLbBotPc(ix).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
				oLbTopPc(ix).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
				oLnPcTop(ix).Visible = True
				
			End If
		Next 
		
		kFirstTimeDone = True
	End Sub

	Private Sub smShowHead()
		
		oLbHead.Visible = umSim.uHead.bVis
		
		
		Dim new_right As Integer = KtoP(0, umSim.uHead.rWid + umSim.uHead.rLft)
		Dim new_left As Integer = KtoP(0, umSim.uHead.rLft)
		
		
		oLbHead.Width = new_right - new_left
		oLbHead.Left = new_left
        
	End Sub

	Private Sub smShowNife()
		' --------------------------------- showTroncatrice
		
		Static rShrAngPre As Single
		Dim oPen As Pen
		Dim oGr As Graphics = CreateGraphics()
		
		' Drawing the previous crank position in the background colour erases it before the new
		' line is drawn.
		oPen = New Pen(Me.BackColor)
		
		Dim x1 As Single, x2 As Single
		Dim y1 As Single, y2 As Single
		
		
		x1 = KtoP(0, 0)
		y1 = KtoP(1, -50)
		' The crank pivots at (0, -50) with radius 10, and angle 0 points straight up. rShrAngPre
		' starts at 0.
		x2 = KtoP(0, cCrankRad * Math.Sin(rShrAngPre))
		y2 = KtoP(1, (-50 + cCrankRad * Math.Cos(rShrAngPre)))
		
		oGr.DrawLine(oPen, x1, y1, x2, y2)
		oPen.Dispose()
		
		
		' A single add or subtract of 2 * pi wraps the angle. The wrapped value is written back to
		' umSim and kept as the next tick's erase angle.
		If umSim.rShrAngMea > 2 * pi Then
			umSim.rShrAngMea = umSim.rShrAngMea - 2 * pi
		End If
		
		If umSim.rShrAngMea < 0 Then
			umSim.rShrAngMea = umSim.rShrAngMea + 2 * pi
		End If
		
		x2 = KtoP(0, cCrankRad * Math.Sin(umSim.rShrAngMea))
		y2 = KtoP(1, (-50 + cCrankRad * Math.Cos(umSim.rShrAngMea)))
		rShrAngPre = umSim.rShrAngMea
		
		oPen = New Pen(Color.Cyan)
		oGr.DrawLine(oPen, x1, y1, x2, y2)
		oPen.Dispose()
		oGr.Dispose()
		
		oPcTop.Top = KtoP(1, umSim.rShrTopY)
		' Subtracting the height makes rShrTopY the bottom edge of the top knife.
		oPcTop.Top = oPcTop.Top - oPcTop.Height
		oPcBot.Top = KtoP(1, umSim.rShrBotY)
		
		' The platen top sits cgPlaten logical units below the top knife's y.
		oPcPlaten.Top = KtoP(1, umSim.rShrTopY - cgPlaten)
	End Sub
	
	Private Sub smShowStatic()
		
		Static n As Integer
		
		For n = 0 To 3
			
			' The rollers run outwards at 30-unit spacing: the left set at x = -82, -112, -142,
			' -172 and the right set at 70, 100, 130, 160.
			oSh(n).SetBounds(KtoP(0, cRollX1 - n * cRollSpacing), KtoP(1, 1), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
			
			oSh(n + 4).SetBounds(KtoP(0, cRollX2 + n * cRollSpacing), KtoP(1, 1), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
			
		Next 
		
		oLbHead.SetBounds(KtoP(0, 75), KtoP(1, cgSlabThickness), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		
		oLbBody.SetBounds(KtoP(0, -50), KtoP(1, cgSlabThickness), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		
		oPcTop.SetBounds(KtoP(0, 0) - oPcTop.Width, KtoP(1, cTopStop), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		
		oPcBot.SetBounds(KtoP(0, 0) + cBotStop, KtoP(1, cBotStop), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		
		oPcPlaten.SetBounds(KtoP(0, 0) - oPcPlaten.Width, KtoP(1, cBotStop), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		
		' -------- All Foto Coords
		
		
		For n = 1 To 4
			
			oLbTopPc(n).Left = KtoP(0, cxPc(n))
			' Half the label width is subtracted so the label is centred on the photocell x.
			oLbTopPc(n).Left = oLbTopPc(n).Left - oLbTopPc(n).Width * 0.5
			oLbTopPc(n).Top = oLbTopPc(n).Top + (oLnPcTop(n).Height - oLbTopPc(n).Height)
			
			oLbBotPc(n).Left = KtoP(0, cxPc(n))
			oLbBotPc(n).Left = oLbBotPc(n).Left - oLbBotPc(n).Width * 0.5
			oLbBotPc(n).Top = oLbBotPc(n).Top + (oLnPcTop(n).Height - oLbBotPc(n).Height)
			
		Next 
	End Sub

	Private Sub smShowTail()
		
		oLbTail.Visible = umSim.uTail.bVis
		' The width and left set in twips here are replaced below by the logical mapping. Only the
		' top taken from rTop via twips remains.
		oLbTail.Width = VB6.TwipsToPixelsX(umSim.uTail.rWid)
		oLbTail.SetBounds(VB6.TwipsToPixelsX(umSim.uTail.rLft), VB6.TwipsToPixelsY(umSim.uTail.rTop), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)


		Dim new_right As Integer = KtoP(0, umSim.uTail.rWid + umSim.uTail.rLft)
		Dim new_left As Integer = KtoP(0, umSim.uTail.rLft)
		
		oLbTail.Width = new_right - new_left
		oLbTail.Left = new_left
		
	End Sub

	Private Sub smShowValves()
		
		' Caches the last value written for each valve, so a lamp is recoloured only when its
		' value changes. Index 0 is never used. Because the cache starts at 0, a first value equal
		' to 0 leaves the designer colour in place.
		Static iHvPre(0 To 3) As Integer
		
		
		If iHvPre(1) <> umPlc.bShrHcv001 Then
			If umPlc.bShrHcv001 Then
				oLbHv(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
			Else
				oLbHv(1).BackColor = System.Drawing.ColorTranslator.FromOle(&H808080)
			End If
			iHvPre(1) = umPlc.bShrHcv001
		End If
		
		If iHvPre(2) <> umPlc.bShrHcv002 Then
			If umPlc.bShrHcv002 Then
				oLbHv(2).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
			Else
				oLbHv(2).BackColor = System.Drawing.ColorTranslator.FromOle(&H808080)
			End If
			iHvPre(2) = umPlc.bShrHcv002
		End If
		
		If iHvPre(3) <> umPlc.bShrHcv003 Then
			If umPlc.bShrHcv003 Then
				oLbHv(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
			Else
				oLbHv(3).BackColor = System.Drawing.ColorTranslator.FromOle(&H808080)
			End If
			iHvPre(3) = umPlc.bShrHcv003
		End If
		
	End Sub
End Class
