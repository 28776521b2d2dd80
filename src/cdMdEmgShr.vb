Option Strict On

Module oMdDic
	''' <summary>
	''' The block revisions that mmLib stamps on write and checks on read.
	''' </summary>
	Public Const lgRevOpi As Short = 117
	Public Const lgRevPlc As Short = 31
	Public Const lgRevSim As Short = 245

Public Structure utOpi
	Dim iStpEmgTou As Int16
	Dim rTabSpdTar As Single
	Dim iCutReqTou As Int16
End Structure

Public Structure utPlc
	Dim rTabSpdRef As Single		'Table speed reference - Used to jog or set the table speed.
	Dim rShrSpdRef As Single        'Shear speed reference - Used to jog or set the shear speed.
	Dim bShrHcv001 As Boolean            'Shear Hcv bit 1
	Dim bShrHcv002 As Boolean            'Shear Hcv bit 2
	Dim bShrHcv003 As Boolean            'Shear Hcv bit 3
End Structure

Public Structure utRectangle
	Dim rLft As Single
	Dim rWid As Single
	Dim rTop As Single
	Dim bVis As Boolean
End Structure

Public Structure utSim
'Compiler gives warning 41997 due to rTabSpdMea being followed by bShrPho.
'Note that we can ignore it since the compiler does produce the correct order.
	Dim rTabSpdMea as single				'Table speed measured
	<VBFixedArray(5), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6)> Dim bShrPho() As Boolean			'Photo eyes
		Dim uHead As utRectangle					'Head rectangle
		Dim uBody As utRectangle					'Body rectangle
		Dim uTail As utRectangle					'Tail rectangle
	Dim rShrSpdMea as single				'Shear speed measured
	Dim rShrAngMea as single				'Shear angle measured
	Dim rShrTopY as single				'Shear top position y
	Dim rShrBotY as single				'Shear bottom position y

	Public Sub Initialize()
		' Call before marshalling: bounds 0 to 5 give the six elements that VBFixedArray(5) puts in
		' the files and SizeConst:=6 lays out inline.
		ReDim bShrPho(5)
	End Sub
End Structure
End Module
