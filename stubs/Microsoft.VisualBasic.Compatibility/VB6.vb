' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not to
' be had here: only the members that ShearSho calls.
Option Strict On

Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

	''' <summary>
	''' A control array of labels: the designer gives each label its index, and code reaches it by
	''' that index.
	''' </summary>
	Public Class LabelArray
		Inherits Component
		Implements ISupportInitialize

		Private ReadOnly labels As New Dictionary(Of Short, Label)

		Public Sub New(ByVal container As IContainer)
			container.Add(Me)
		End Sub

		Public Sub SetIndex(ByVal o As Label, ByVal index As Short)
			labels(index) = o
		End Sub

		Default Public ReadOnly Property Item(ByVal index As Short) As Label
			Get
				Return labels(index)
			End Get
		End Property

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub
	End Class

	''' <summary>
	''' A twip is 1/1440 inch; pixels per inch come from the screen, read once, since the timer
	''' converts on every tick.
	''' </summary>
	Public Module Support
		Private Const TwipsPerInch As Double = 1440
		Private ReadOnly dpi As SizeF = ReadScreenDpi()

		Private Function ReadScreenDpi() As SizeF
			Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
				Return New SizeF(g.DpiX, g.DpiY)
			End Using
		End Function

		Public Function PixelsToTwipsX(ByVal x As Double) As Double
			Return x * TwipsPerInch / dpi.Width
		End Function

		Public Function PixelsToTwipsY(ByVal y As Double) As Double
			Return y * TwipsPerInch / dpi.Height
		End Function

		Public Function TwipsToPixelsX(ByVal x As Double) As Double
			Return x * dpi.Width / TwipsPerInch
		End Function

		Public Function TwipsToPixelsY(ByVal y As Double) As Double
			Return y * dpi.Height / TwipsPerInch
		End Function

		Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
			Return Strings.Format(expression, style)
		End Function
	End Module
End Namespace
