' Moves three fixed-layout blocks (utOpi, utPlc, utSim) between this program and others, each
' stored after a utBlockHeader, either through named shared memory via MMVb or through Opi.mem,
' Plc.mem and Sim.mem files in a shared folder. init picks the medium and must run before any Get
' or Set. Each Get reads header then block and flags a revision mismatch; each Set stamps
' revision, user and transfer count, then writes header then block.
Option Strict Off
Option Explicit On

Module mmLib
	'Purpose: Handle Common Memory Interface
	'Inputs.: ----
	'Outputs: ----
	
	Dim zmFolder As String
	Dim zmUser As String
	''' <summary>
	''' A single header buffer is shared by every Get and Set, so it holds whatever the most recent
	''' transfer of any block read or wrote.
	''' </summary>
	Dim umHeader As utBlockHeader
	''' <summary>
	''' One-based file position where block data starts, right after the header; it is set only in
	''' file mode.
	''' </summary>
	Dim jmByteOne As Integer
	
	'All files are stored in memory
	Dim mmOpi As MMVb
	Dim mmPlc As MMVb
	Dim mmSim As MMVb
	
	Dim mmOpiH As MMVb
	Dim mmPlcH As MMVb
	Dim mmSimH As MMVb
	
    Public Structure utBlockHeader
        Dim rDDRev As Single
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public aUser As String
        Dim jXferCntr As Integer
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public aErrBlk As String
        Dim jErrCod As Integer
    End Structure
	
	
    Private Declare Function GetUserName Lib "advapi32.dll" Alias "GetUserNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Integer
	
	''' <summary>
	''' True when init got an empty path; every Get and Set then uses the MMVb views instead of
	''' files.
	''' </summary>
	Private useMM As Boolean = False
	
	''' <summary>
	''' The path is prefixed directly to the file names, so it needs its trailing separator. A
	''' failed user name lookup raises the last Win32 error.
	''' </summary>
	Public Sub init(ByRef zpSharedPath As String)
		'Purpose: Initialize Memory Management
		'Inputs.: zpSharedPath -> Path to find .Mem Files
		'Outputs: ----
		Dim uErr As Integer
		Dim aUsr As String
		Dim jLenUsr As Integer
		
		If zpSharedPath = "" Then
			' All six views map the same named area at 256-byte steps: data at 0, 256 and 512, and
			' headers 1024 bytes higher at 1024, 1280 and 1536. Lock -1 leaves every view
			' unlocked.
			mmOpi = New MMVb("512KFilt", 0, -1, 10000)
			mmOpiH = New MMVb("512KFilt", 1024, -1, 10000)
			mmPlc = New MMVb("512KFilt", 256, -1, 10000)
			mmPlcH = New MMVb("512KFilt", 1280, -1, 10000)
			mmSim = New MMVb("512KFilt", 512, -1, 10000)
			mmSimH = New MMVb("512KFilt", 1536, -1, 10000)
			useMM = True
			
		Else
			zmFolder = zpSharedPath
			' Len counts the fixed strings at their declared width: 4 + 32 + 4 + 32 + 4 = 76
			' bytes, so block data begins at byte 77.
			jmByteOne = Len(umHeader) + 1
		End If
		
		' GetUserName fills the buffer and updates jLenUsr; a nonzero result means success.
		aUsr = Space(255)
		jLenUsr = 255
		uErr = GetUserName(aUsr, jLenUsr)
		If uErr Then
		  'Strip All Extra NULL Characters
		  aUsr = Left(aUsr, InStr(aUsr, vbNullChar) - 1)
		  ' Cut to 32 characters to fit the fixed width of aUser.
		  zmUser = Left(Trim(aUsr), 32)
		Else
        Err.Raise(Err.LastDllError, , "A system call returned an error code of " & Err.LastDllError)
		End If
	End Sub
	
	''' <summary>
	''' In file mode the file is opened for shared reading on the first call and kept open through
	''' the static handle; each later call rereads positions 1 and jmByteOne, so it sees the latest
	''' contents.
	''' </summary>
	Public Sub GetOpi(ByRef up As utOpi)
		'Purpose: Get Data From Opi.Mem
		'Inputs.: up -> utOpi
		'Outputs: ----
		
		Static my_memFirstTimeOpi As Boolean
		Static pmOpiFil As Short
		
		If useMM Then
		mmOpiH.getStruct(umHeader)
		mmOpi.getStruct(up)
		Else
		If Not my_memFirstTimeOpi Then
			my_memFirstTimeOpi = True
			pmOpiFil = CShort(FreeFile())
			FileOpen(pmOpiFil, zmFolder & "Opi.mem", OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
		End If
		FileGet(pmOpiFil, umHeader, 1)
		FileGet(pmOpiFil, up, jmByteOne)
		End If
		
        ' A revision other than the expected one marks the header with the block name and code 14;
        ' up still receives the data.
        If umHeader.rDDRev <> lgRevOpi Then
			umHeader.aErrBlk = "Opi"
			umHeader.jErrCod = 14
		End If
	End Sub
	
	''' <summary>
	''' Same read sequence as GetOpi, with its own handle and revision lgRevPlc.
	''' </summary>
	Public Sub GetPlc(ByRef up As utPlc)
		'Purpose: Get Data From Plc.Mem
		'Inputs.: up -> utPlc
		'Outputs: ----
		
		Static my_memFirstTimePlc As Boolean
		Static pmPlcFil As Short
		
		If useMM Then
		mmPlcH.getStruct(umHeader)
		mmPlc.getStruct(up)
		Else
		If Not my_memFirstTimePlc Then
			my_memFirstTimePlc = True
			pmPlcFil = CShort(FreeFile())
			FileOpen(pmPlcFil, zmFolder & "Plc.mem", OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
		End If
		FileGet(pmPlcFil, umHeader, 1)
		FileGet(pmPlcFil, up, jmByteOne)
		End If
		
        If umHeader.rDDRev <> lgRevPlc Then
			umHeader.aErrBlk = "Plc"
			umHeader.jErrCod = 14
		End If
	End Sub
	
	''' <summary>
	''' Same read sequence as GetOpi, with its own handle and revision lgRevSim.
	''' </summary>
	Public Sub GetSim(ByRef up As utSim)
		'Purpose: Get Data From Sim.Mem
		'Inputs.: up -> utSim
		'Outputs: ----
		
		Static my_memFirstTimeSim As Boolean
		Static pmSimFil As Short
		
		If useMM Then
		mmSimH.getStruct(umHeader)
		mmSim.getStruct(up)
		Else
		If Not my_memFirstTimeSim Then
			my_memFirstTimeSim = True
			pmSimFil = CShort(FreeFile())
			FileOpen(pmSimFil, zmFolder & "Sim.mem", OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
		End If
		FileGet(pmSimFil, umHeader, 1)
		FileGet(pmSimFil, up, jmByteOne)
		End If
		
        If umHeader.rDDRev <> lgRevSim Then
			umHeader.aErrBlk = "Sim"
			umHeader.jErrCod = 14
		End If
	End Sub
	
	''' <summary>
	''' Opens a write handle separate from GetOpi's read handle on its first call in file mode.
	''' </summary>
	Public Sub SetOpi(ByRef up As utOpi)
		'Purpose: Put Data into Opi.Mem
		'Inputs.: up -> utOpi
		'Outputs: ----
		
		Static my_memFirstTimeOpi As Boolean
		Static pmOpiFil As Short
		
		If Not useMM Then
		If Not my_memFirstTimeOpi Then
			my_memFirstTimeOpi = True
			pmOpiFil = CShort(FreeFile())
			FileOpen(pmOpiFil, zmFolder & "Opi.mem", OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
		End If
		End If
		
		' Stamp the revision and this program's user and count the transfer before writing, so
		' readers see them with the data.
		umHeader.rDDRev = lgRevOpi
		umHeader.aUser = zmUser
        ' The count continues from whichever header was last read or written by any Get or Set.
        umHeader.jXferCntr = umHeader.jXferCntr + 1
		If useMM Then
		mmOpiH.setStruct(umHeader)
		mmOpi.setStruct(up)
		Else
		FilePut(pmOpiFil, umHeader, 1)
		FilePut(pmOpiFil, up, jmByteOne)
		End If
		
		' The error fields are reset only after the write, so the header just stored still carries
		' any flag set by the previous Get.
		umHeader.aErrBlk = ""
		umHeader.jErrCod = 0
	End Sub
	
	''' <summary>
	''' Same write sequence as SetOpi, with revision lgRevPlc.
	''' </summary>
	Public Sub SetPlc(ByRef up As utPlc)
		'Purpose: Put Data into Plc.Mem
		'Inputs.: up -> utPlc
		'Outputs: ----
		
		Static my_memFirstTimePlc As Boolean
		Static pmPlcFil As Short
		
		If Not useMM Then
		If Not my_memFirstTimePlc Then
			my_memFirstTimePlc = True
			pmPlcFil = CShort(FreeFile())
			FileOpen(pmPlcFil, zmFolder & "Plc.mem", OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
		End If
		End If
		
		umHeader.rDDRev = lgRevPlc
		umHeader.aUser = zmUser
        umHeader.jXferCntr = umHeader.jXferCntr + 1
		If useMM Then
		mmPlcH.setStruct(umHeader)
		mmPlc.setStruct(up)
		Else
		FilePut(pmPlcFil, umHeader, 1)
		FilePut(pmPlcFil, up, jmByteOne)
		End If
		
		umHeader.aErrBlk = ""
		umHeader.jErrCod = 0
	End Sub
	
	''' <summary>
	''' Same write sequence as SetOpi, with revision lgRevSim.
	''' </summary>
	Public Sub SetSim(ByRef up As utSim)
		'Purpose: Put Data into Sim.Mem
		'Inputs.: up -> utSim
		'Outputs: ----
		
		Static my_memFirstTimeSim As Boolean
		Static pmSimFil As Short
		
		If Not useMM Then
		If Not my_memFirstTimeSim Then
			my_memFirstTimeSim = True
			pmSimFil = CShort(FreeFile())
			FileOpen(pmSimFil, zmFolder & "Sim.mem", OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
		End If
		End If
		
		umHeader.rDDRev = lgRevSim
		umHeader.aUser = zmUser
        umHeader.jXferCntr = umHeader.jXferCntr + 1
		If useMM Then
		mmSimH.setStruct(umHeader)
		mmSim.setStruct(up)
		Else
		FilePut(pmSimFil, umHeader, 1)
		FilePut(pmSimFil, up, jmByteOne)
		End If
		
		umHeader.aErrBlk = ""
		umHeader.jErrCod = 0
	End Sub
End Module
