' Stand-in for the programs that write the blocks that ShearSho shows (the mill simulator, the PLC
' and the operator station). It writes Opi, Plc and Sim once through mmLib:
'   BlockWriter FOLDER [field=value ...]
' FOLDER is what the path box takes (ending in a separator), or "" for the common-memory area.
' Each field names a member of utOpi, utPlc or utSim, such as uHead.rLft=60 or bShrPho(2)=True;
' fields not named stay zero or False.
Option Strict On

Imports System.Globalization

Module BlockWriter

	Function Main(ByVal args() As String) As Integer
		' Boxed as ValueType, not Object, so that VB does not copy them on every pass.
		Dim uOpi As ValueType = New utOpi
		Dim uPlc As ValueType = New utPlc
		Dim uSim As New utSim
		uSim.Initialize()
		Dim uSimBoxed As ValueType = uSim

		If args.Length = 0 Then
			Console.Error.WriteLine("usage: BlockWriter FOLDER [field=value ...]")
			Return 2
		End If
		For Each arg As String In args.Skip(1)
			Dim parts() As String = arg.Split("="c)
			If parts.Length <> 2 OrElse Not (Assign(uOpi, parts(0), parts(1)) OrElse Assign(uPlc, parts(0), parts(1)) OrElse Assign(uSimBoxed, parts(0), parts(1))) Then
				Console.Error.WriteLine("no such field: " & arg)
				Return 2
			End If
		Next

		mmLib.init(args(0))
		mmLib.SetOpi(CType(uOpi, utOpi))
		mmLib.SetPlc(CType(uPlc, utPlc))
		mmLib.SetSim(CType(uSimBoxed, utSim))
		' FilePut buffers: closing the files makes the blocks reach the disk.
		FileSystem.Reset()
		Return 0
	End Function

	''' <summary>
	''' Sets the field that path names (a.b, or a(i) for an array element) in the boxed structure.
	''' Returns False when the structure has no such field.
	''' </summary>
	Private Function Assign(ByVal target As ValueType, ByVal path As String, ByVal value As String) As Boolean
		Dim dot As Integer = path.IndexOf("."c)
		Dim name As String = If(dot < 0, path, path.Substring(0, dot))
		Dim index As Integer = -1
		Dim paren As Integer = name.IndexOf("("c)
		If paren >= 0 Then
			index = Integer.Parse(name.Substring(paren + 1).TrimEnd(")"c), CultureInfo.InvariantCulture)
			name = name.Substring(0, paren)
		End If

		Dim field As Reflection.FieldInfo = target.GetType().GetField(name)
		If field Is Nothing Then Return False
		If index >= 0 Then
			Dim items As Array = CType(field.GetValue(target), Array)
			items.SetValue(Convert.ChangeType(value, field.FieldType.GetElementType(), CultureInfo.InvariantCulture), index)
		ElseIf dot >= 0 Then
			Dim inner As ValueType = CType(field.GetValue(target), ValueType)
			If Not Assign(inner, path.Substring(dot + 1), value) Then Return False
			field.SetValue(target, inner)
		Else
			field.SetValue(target, Convert.ChangeType(value, field.FieldType, CultureInfo.InvariantCulture))
		End If
		Return True
	End Function
End Module
