' Wraps a native shared-memory library so managed code can read and write values at a fixed offset
' inside a named mapped area. The first MMVb constructed initializes the library; each instance
' then maps the area, keeping the base address for locking and base plus offset for data. When a
' lock number was given, the struct and array accessors wrap each copy in a shared lock for reads
' or an exclusive lock for writes, while the scalar accessors copy without locking. Library error
' codes surface as MMVbException, with a message from the library's own translation.
Option Strict Off

Imports System.Runtime.InteropServices

''' <summary>
''' Keeps the raw library code in errorCode so callers can compare it numerically.
''' </summary>
Public Class MMVbException
	Inherits System.ApplicationException

	Private Declare Function MMTranslateErrorCode Lib "MMLibrary.dll" _
					(ByVal errorCode As Integer) As String

	Public errorCode As Integer

	Public Sub New(ByVal ec As Integer)
		' The message is the library's text for the code, fetched as the base constructor is
		' called.
		MyBase.New(MMTranslateErrorCode(ec))
		errorCode = ec
	End Sub

End Class

Public Class MMVb
	''' <summary>
	''' The constructor treats this code as success, so several instances on one name, like the six
	''' in mmLib, all take the returned base.
	''' </summary>
	Private Const MMLIBRARY_MEMORY_ALREADY_MAPPED As Integer = &HEF24002D
	''' <summary>
	''' Lock modes passed to MMLock: shared around reads, exclusive around writes, then unlock.
	''' </summary>
	Private Const MirMem_EXCLUSIVE_LOCK As Integer = 1
	Private Const MirMem_SHARED_LOCK As Integer = 2
	Private Const MirMem_UNLOCK As Integer = 3

	Private memoryAddr As Integer
	''' <summary>
	''' Locks are always requested against this base address, never the offset address.
	''' </summary>
	Private memoryBaseAddr As Integer
	''' <summary>
	''' -1 means no lock is taken anywhere in this instance.
	''' </summary>
	Private lockNumber As Integer = -1
	Private lockTimeout As Integer = 10000

	Private Declare Function MMLock Lib "MMLibrary.dll" _
					(ByVal memoryArea As Integer, _
					 ByVal lockNumber As Byte, _
					 ByVal lockMode As Byte, _
					 ByVal timeout As Integer) As Integer

	Private Declare Function MMInit Lib "MMLibrary.dll" _
					(ByVal i As Integer) As Integer

	'MMInit must be called before calling MMMap.

	Private Declare Function MMMap Lib "MMLibrary.dll" _
					(ByVal memName As String, _
					 ByVal flag As Integer, _
					 ByRef addr As Integer, _
					 ByRef size As UInteger) As Integer

	Private Declare Function MMTranslateErrorCode Lib "MMLibrary.dll" _
					(ByVal errorCode As Integer) As String

	''' <summary>
	''' MMCopy is declared several times with different parameter types. A VR name copies from a raw
	''' address into a managed variable, and an R-then-V name copies a variable to a raw address; I,
	''' L, S and D mark Integer, Long, Single and Double.
	''' </summary>
	Private Declare Function MMCopyVRI Lib "MMLibrary.dll" Alias "MMCopy" _
					(ByVal src As Integer, _
					 ByRef dest As Integer, _
					 ByVal bytes As Integer) As Integer

	Private Declare Function MMCopyRIV Lib "MMLibrary.dll" Alias "MMCopy" _
					(ByRef src As Integer, _
					 ByVal dest As Integer, _
					 ByVal bytes As Integer) As Integer

	Private Declare Function MMCopyVRL Lib "MMLibrary.dll" Alias "MMCopy" _
					(ByVal src As Integer, _
					 ByRef dest As Long, _
					 ByVal bytes As Integer) As Integer

	Private Declare Function MMCopyRLV Lib "MMLibrary.dll" Alias "MMCopy" _
					(ByRef src As Long, _
					 ByVal dest As Integer, _
					 ByVal bytes As Integer) As Integer

	Private Declare Function MMCopyVRS Lib "MMLibrary.dll" Alias "MMCopy" _
					(ByVal src As Integer, _
					 ByRef dest As Single, _
					 ByVal bytes As Integer) As Integer

	Private Declare Function MMCopyRSV Lib "MMLibrary.dll" Alias "MMCopy" _
					(ByRef src As Single, _
					 ByVal dest As Integer, _
					 ByVal bytes As Integer) As Integer

	Private Declare Function MMCopyVRD Lib "MMLibrary.dll" Alias "MMCopy" _
					(ByVal src As Integer, _
					 ByRef dest As Double, _
					 ByVal bytes As Integer) As Integer

	Private Declare Function MMCopyRDV Lib "MMLibrary.dll" Alias "MMCopy" _
					(ByRef src As Double, _
					 ByVal dest As Integer, _
					 ByVal bytes As Integer) As Integer

	Private Declare Function MMCopyRV Lib "MMLibrary.dll" Alias "MMCopy" _
					(ByRef src As Object, _
					 ByVal dest As Integer, _
					 ByVal bytes As Integer) As Integer

	''' <summary>
	''' Shared across instances, so MMInit runs only for the first MMVb constructed.
	''' </summary>
	Private Shared initialized As Boolean = False

	''' <summary>
	''' A lock value other than -1 becomes the lock number, cast to Byte at each MMLock call, with
	''' lockTime as its timeout.
	''' </summary>
	Public Sub New(ByVal memName As String, ByVal offset As Integer, Optional ByVal lock As Integer = -1, Optional ByVal lockTime As Integer = 10000 )
		Dim iret As Integer
		Dim addr As Integer
		Dim flag As Integer
		Dim size As UInteger


		'The first time anything in this class is used we ensure that
		'the library has been initialized.

		If Not initialized Then
			' A nonzero return throws and leaves initialized False, so the next constructor tries
			' MMInit again.
			iret = MMInit(0)
			If iret <> 0 Then
				Throw New MMVbException(iret)
			End If
			initialized = True
		End If

		'Map the named memory as shared.

		iret = MMMap(memName, flag, addr, size)
		' flag is still 0 here; on either accepted result addr is used as the base.
		If (iret = 0) Or _
		   (iret = MMLIBRARY_MEMORY_ALREADY_MAPPED) Then
			memoryAddr = addr + offset
			memoryBaseAddr = addr
		Else
			Throw New MMVbException(iret)
		End If

		'Check for user provided lock number and store it away.

		If lock <> -1 Then
			lockNumber = lock
			lockTimeout = lockTime
		End If
	End Sub

	''' <summary>
	''' At memoryAddr an 8-byte element count is followed by the doubles, so three values take 8 + 3
	''' × 8 = 32 bytes. Get sizes its result from the stored count; Set writes the count, then the
	''' values. When a lock is set, it covers both copies so count and data are read or written
	''' together.
	''' </summary>
	Public Property dblArray() As Double()
		Get
			Dim numElements As Long
			Dim ret() As Double
			Dim mmRet As Integer

			If (lockNumber <> -1) Then
				mmRet = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
							   MirMem_SHARED_LOCK, _
				               lockTimeout)
				If (mmRet <> 0) Then
					Throw New MMVbException(mmRet)
				End If
			End If

			MMCopyVRL(memoryAddr, numElements, 8)
			ReDim ret(CInt(numElements - 1))
			' Passing ret(0) by reference hands the library the first element's address, and the
			' copy fills the rest of the contiguous array.
			MMCopyVRD(memoryAddr + 8, ret(0), CInt(numElements * 8))

			If (lockNumber <> -1) Then
				mmRet = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
							   MirMem_UNLOCK, _
				               lockTimeout)
				If (mmRet <> 0) Then
					Throw New MMVbException(mmRet)
				End If
			End If

			Return ret
		End Get

		Set(ByVal Value As Double())
			Dim numElements As Long
			Dim mmRet As Integer

			numElements = value.Length

			If (lockNumber <> -1) Then
				mmRet = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
				               MirMem_EXCLUSIVE_LOCK, _
						       lockTimeout)
				If (mmRet <> 0) Then
					Throw New MMVbException(mmRet)
				End If

			End If

			MMCopyRLV(numElements, memoryAddr, 8)
			' value(0) is read here, so the setter needs at least one element.
			MMCopyRDV(value(0), memoryAddr + 8, CInt(8 * numElements))

			If (lockNumber <> -1) Then
				mmRet = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
							   MirMem_UNLOCK, _
				               lockTimeout)
				If (mmRet <> 0) Then
					Throw New MMVbException(mmRet)
				End If
			End If

		End Set
	End Property


	''' <summary>
	''' Unmarshals the layout at memoryAddr into a new instance of str's runtime type and assigns it
	''' back through the ByRef parameter; str must already hold a value of the target type, because
	''' its GetType picks the layout.
	''' </summary>
	Public Sub getStruct(ByRef str As Object)
		Dim mmRet As Integer
		Dim p As IntPtr

		If (lockNumber <> -1) Then
			mmRet = MMLock(memoryBaseAddr, _
						   CByte(lockNumber), _
						   MirMem_SHARED_LOCK, _
						   lockTimeout)
			If mmRet <> 0 Then
				Throw New MMVbException(mmRet)
			End If
		End If

		p = New IntPtr(memoryAddr)
		str = Marshal.PtrToStructure(p, str.GetType())

		If (lockNumber <> -1) Then
			mmRet = MMLock(memoryBaseAddr, _
						   CByte(lockNumber), _
						   MirMem_UNLOCK, _
						   lockTimeout)
			If mmRet <> 0 Then
				Throw New MMVbException(mmRet)
			End If
		End If
	End Sub

	Public Sub setStruct(ByRef str As Object)
		Dim mmRet As Integer
		Dim p As IntPtr

		If (lockNumber <> -1) Then
			mmRet = MMLock(memoryBaseAddr, _
						   CByte(lockNumber), _
						   MirMem_EXCLUSIVE_LOCK, _
						   lockTimeout)
			If mmRet <> 0 Then
				Throw New MMVbException(mmRet)
			End If
		End If

		' With fDeleteOld False, nothing referenced by the previous contents of the slot is freed
		' before it is overwritten.
		p = New IntPtr(memoryAddr)
		' The marshalled layout is written over the slot at memoryAddr. utSim needs Initialize
		' first so bShrPho has its six elements.
		Marshal.StructureToPtr(str, p, False)

		If (lockNumber <> -1) Then
			mmRet = MMLock(memoryBaseAddr, _
						   CByte(lockNumber), _
						   MirMem_UNLOCK, _
						   lockTimeout)
			If mmRet <> 0 Then
				Throw New MMVbException(mmRet)
			End If
		End If
	End Sub


	''' <summary>
	''' Copies one value at memoryAddr without taking a lock, whatever lockNumber holds.
	''' </summary>
	Public Property dbl() As Double
		Get
			Dim ret As Double
			MMCopyVRD(memoryAddr, ret, 8)
			Return ret
		End Get

		Set(ByVal Value As Double)
			MMCopyRDV(Value, memoryAddr, 8)
		End Set
	End Property


	''' <summary>
	''' Same count-then-data layout as dblArray with 4-byte elements: three values take 8 + 3 × 4 =
	''' 20 bytes.
	''' </summary>
	Public Property sinArray() As Single()
		Get
			Dim numElements As Long

			If (lockNumber <> -1) Then
				Dim mmret As Integer
				mmret = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
				               MirMem_SHARED_LOCK, _
						       lockTimeout)
				If mmret <> 0 Then
					Throw New MMVbException(mmret)
				End If
			End If

			MMCopyVRL(memoryAddr, numElements, 8)
			Dim ret(CInt(numElements - 1)) As Single
			MMCopyVRS(memoryAddr + 8, ret(0), CInt(numElements * 4))

			If (lockNumber <> -1) Then
				Dim mmret As Integer
				mmret = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
							   MirMem_UNLOCK, _
				               lockTimeout)
				If mmret <> 0 Then
					Throw New MMVbException(mmret)
				End If
			End If

			Return ret
		End Get

		Set(ByVal Value As Single())
			Dim numElements As Long
			numElements = value.Length

			If (lockNumber <> -1) Then
				Dim mmret As Integer
				mmret = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
				               MirMem_EXCLUSIVE_LOCK, _
						       lockTimeout)
				If mmret <> 0 Then
					Throw New MMVbException(mmret)
				End If
			End If

			MMCopyRLV(numElements, memoryAddr, 8)
			MMCopyRSV(value(0), memoryAddr + 8, CInt(4 * numElements))

			If (lockNumber <> -1) Then
				Dim mmret As Integer
				mmret = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
							   MirMem_UNLOCK, _
				               lockTimeout)
				If mmret <> 0 Then
					Throw New MMVbException(mmret)
				End If
			End If
		End Set
	End Property

	''' <summary>
	''' A 4-byte Single at memoryAddr, copied without a lock.
	''' </summary>
	Public Property sin() As Single
		Get
			Dim ret As Single
			MMCopyVRS(memoryAddr, ret, 4)
			Return ret
		End Get

		Set(ByVal Value As Single)
			MMCopyRSV(Value, memoryAddr, 4)
		End Set
	End Property

	''' <summary>
	''' Same layout and locking as sinArray, with 4-byte Integer elements.
	''' </summary>
	Public Property intArray() As Integer()
		Get
			Dim numElements As Long

			If (lockNumber <> -1) Then
				Dim mmret As Integer
				mmret = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
				               MirMem_SHARED_LOCK, _
						       lockTimeout)
				If mmret <> 0 Then
					Throw New MMVbException(mmret)
				End If
			End If

			MMCopyVRL(memoryAddr, numElements, 8)
			Dim ret(CInt(numElements - 1)) As Integer
			MMCopyVRI(memoryAddr + 8, ret(0), CInt(numElements * 4))

			If (lockNumber <> -1) Then
				Dim mmret As Integer
				mmret = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
							   MirMem_UNLOCK, _
				               lockTimeout)
				If mmret <> 0 Then
					Throw New MMVbException(mmret)
				End If
			End If

			Return ret
		End Get

		Set(ByVal Value As Integer())
			Dim numElements As Long
			numElements = value.Length

			If (lockNumber <> -1) Then
				Dim mmret As Integer
				mmret = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
				               MirMem_EXCLUSIVE_LOCK, _
						       lockTimeout)
				If mmret <> 0 Then
					Throw New MMVbException(mmret)
				End If
			End If

			MMCopyRLV(numElements, memoryAddr, 8)
			MMCopyRIV(value(0), memoryAddr + 8, CInt(4 * numElements))

			If (lockNumber <> -1) Then
				Dim mmret As Integer
				mmret = MMLock(memoryBaseAddr, _
				               CByte(lockNumber), _
							   MirMem_UNLOCK, _
				               lockTimeout)
				If mmret <> 0 Then
					Throw New MMVbException(mmret)
				End If
			End If
		End Set
	End Property

	''' <summary>
	''' Copies a 4-byte Integer at memoryAddr without a lock, like dbl and sin.
	''' </summary>
	Public Property int() As Integer
		Get
			Dim ret As Integer
			MMCopyVRI(memoryAddr, ret, 4)
			Return ret
		End Get

		Set(ByVal Value As Integer)
			MMCopyRIV(Value, memoryAddr, 4)
		End Set
	End Property

End Class
