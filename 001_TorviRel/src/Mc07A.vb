Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Namespace TorviRel
''' <summary>
''' Everything in this module is Public and shared, so forms in the namespace call the driver
''' directly with no wrapper, and no value is range-checked before it reaches the driver. Each
''' Declare binds to Mc07A.dll on its first call, not at startup, so a missing library surfaces then
''' as a DllNotFoundException. A Declare with a Boolean return is marshalled as a 4-byte Win32 BOOL.
''' Every Boolean-returning call here also takes an MC07_S_RESULT by reference as its last argument,
''' and that structure is written on return. A PLPMC07CALLBACK delegate given to MC07_SetIntCallBack
''' must be held in a field for as long as the driver may call it, because the function pointer
''' handed to native code does not keep the delegate alive.
''' </summary>
Public Module Mc07A

	'       <<< Declare Common Data of VB >>>                               *
	'-----------------------------------------------------------------------*
	' 2)Constants Declaration
	'-------------------Axis Pulse Dir----------------
	Public Const MC07_X As Short = 0
	''' <summary>
	''' Axis numbers run 0 to 5 without a gap, so code can step from MC07_X to MC07_C by 1 and cover
	''' all six.
	''' </summary>
	Public Const MC07_Y As Short = 1
	Public Const MC07_Z As Short = 2
	Public Const MC07_A As Short = 3
	Public Const MC07_B As Short = 4
	Public Const MC07_C As Short = 5
	''' <summary>
	''' The "1" names reuse 0 to 5, so MC07_X1 equals MC07_X, and code using either name passes the
	''' same number.
	''' </summary>
	Public Const MC07_X1 As Short = 0
	Public Const MC07_Y1 As Short = 1
	Public Const MC07_Z1 As Short = 2
	Public Const MC07_A1 As Short = 3
	Public Const MC07_B1 As Short = 4
	Public Const MC07_C1 As Short = 5
	''' <summary>
	''' The "2" set continues where the "1" set ends, so each value is the matching "1" value plus
	''' 6. For example, MC07_Z2 = MC07_Z1 + 6 = 2 + 6 = 8.
	''' </summary>
	Public Const MC07_X2 As Short = 6
	Public Const MC07_Y2 As Short = 7
	Public Const MC07_Z2 As Short = 8
	Public Const MC07_A2 As Short = 9
	Public Const MC07_B2 As Short = 10
	''' <summary>
	''' MC07_C2 = 11 is the highest axis value defined here.
	''' </summary>
	Public Const MC07_C2 As Short = 11

	' ORG parameter
	Public Const MC07_ORG0 As Short = 0
	''' <summary>
	''' MC07_ORG0 to MC07_ORG5 are consecutive, and MC07_Org takes the chosen value as a Short in
	''' OrgType.
	''' </summary>
	Public Const MC07_ORG1 As Short = 1
	Public Const MC07_ORG2 As Short = 2
	Public Const MC07_ORG3 As Short = 3
	Public Const MC07_ORG4 As Short = 4
	Public Const MC07_ORG5 As Short = 5
	''' <summary>
	''' The values jump from 5 to 10. Stepping by 1 from MC07_ORG5 reaches 6 to 9 first, and no
	''' constant here has those values.
	''' </summary>
	Public Const MC07_ORG10 As Short = 10
	Public Const MC07_ORG11 As Short = 11
	Public Const MC07_ORG12 As Short = 12

	' Interrupt factor
	Public Const MC07_INT_FACTOR_RDYINT As Short = 1
	''' <summary>
	''' The factors are distinct powers of two, from bit 0 (RDYINT = 1) up to bit 15 (GPIO1), so no
	''' two of them share a bit. For example, STBY Or DALM = 2 + 32 = 34, and each factor can be
	''' recovered from that sum with And.
	''' </summary>
	Public Const MC07_INT_FACTOR_STBY As Short = 2
	Public Const MC07_INT_FACTOR_COMREG_EP As Short = 4
	Public Const MC07_INT_FACTOR_nCOMREG_FL As Short = 8
	Public Const MC07_INT_FACTOR_MAN As Short = 16
	Public Const MC07_INT_FACTOR_DALM As Short = 32
	Public Const MC07_INT_FACTOR_SS0 As Short = 64
	Public Const MC07_INT_FACTOR_SS1 As Short = 128
	Public Const MC07_INT_FACTOR_ADRINT As Short = 256
	Public Const MC07_INT_FACTOR_CNTINT As Short = 512
	Public Const MC07_INT_FACTOR_DFLINT As Short = 1024
	Public Const MC07_INT_FACTOR_ERRINT As Short = 2048
	Public Const MC07_INT_FACTOR_OUT2 As Short = 4096
	Public Const MC07_INT_FACTOR_OUT3 As Short = 8192
	Public Const MC07_INT_FACTOR_GPIO0 As Short = 16384
	''' <summary>
	''' -32768 is the Short with only bit 15 set (&amp;H8000), since 32768 does not fit in a Short.
	''' The interrupt calls take IntFactor as Integer, and widening this Short sign-extends it to
	''' &amp;HFFFF8000, so its Integer value stays -32768 rather than 32768.
	''' </summary>
	Public Const MC07_INT_FACTOR_GPIO1 As Short = -32768

	' Direction
	Public Const MC07_CCW As Short = 0
	''' <summary>
	''' CCW is 0, so a direction variable left at its default value means counter-clockwise.
	''' </summary>
	Public Const MC07_CW As Short = 1

	' PROT
	Public Const MC07_IO_IN_PORT1 As Short = &H0s
	''' <summary>
	''' The s type character makes each literal a Short, which matches the IoPort parameter of
	''' MC07_BPortOpen.
	''' </summary>
	Public Const MC07_IO_IN_PORT2 As Short = &H1s
	''' <summary>
	''' Output ports add &amp;H100 to the value. The high byte separates outputs (1) from inputs
	''' (0), and the low byte picks port 1 or 2. For example, MC07_IO_OUT_PORT2 = &amp;H100 + 1 =
	''' 257.
	''' </summary>
	Public Const MC07_IO_OUT_PORT1 As Short = &H100s
	Public Const MC07_IO_OUT_PORT2 As Short = &H101s


	'-----------------------------------------------------------------------*
	' 3)User-Defined Type,Enum Definition
	'-----------------------------------------------------------------------
	Public Structure MC07_S_RESULT
		''' <summary>
		''' Dim inside a Structure declares a Public field. ByValArray with SizeConst:=4 puts four
		''' Shorts (8 bytes) inline in the native block, with no pointer to a separate array. The
		''' native status layout depends on that fixed size.
		''' </summary>
		<MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim MC07_Result() As Short
		''' <summary>
		''' A VB structure cannot declare a parameterless Sub New, so a variable made with Dim or
		''' New holds Nothing in MC07_Result until this method runs. Call it before any code indexes
		''' the array.
		''' </summary>
		Public Sub Initialize()
			' A fresh array is allocated on every call, so calling Initialize again discards
			' whatever the previous array held.
			MC07_Result = New Short(4) {}
		End Sub
	End Structure

	''' <summary>
	''' This structure has the same fixed four-Short layout as MC07_S_RESULT. MC07_SetData takes an
	''' Integer and writes into this structure, and MC07_GetData returns an Integer from it. Code
	''' that goes through those two calls never has to index the array itself.
	''' </summary>
	Public Structure MC07_S_DATA
		''' <summary>
		''' This field is Public and marshalled inline as four Shorts (8 bytes), the same as
		''' MC07_Result.
		''' </summary>
		<MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim MC07_Data() As Short
		''' <summary>
		''' This follows the same rule as MC07_S_RESULT: the array stays Nothing until Initialize
		''' runs.
		''' </summary>
		Public Sub Initialize()
			' Each call replaces the array, so any values set earlier are lost.
			MC07_Data = New Short(4) {}
		End Sub
	End Structure

	''' <summary>
	''' VB structures default to sequential layout, so these nine Integers form a 36-byte block in
	''' declaration order. MC07_ReadOrgParam writes that block by offset, so reordering, retyping or
	''' inserting a field would move every later value. For example, PresetPulse sits at offset 8 ×
	''' 4 = 32.
	''' </summary>
	Public Structure MC07_S_ORG_PARAM
		''' <summary>
		''' Spec comes back as an Integer, but MC07_SetOrgSpec takes a Short. Under Option Strict
		''' Off, passing this field back compiles as an implicit narrowing, and it throws
		''' OverflowException for values outside -32768 to 32767.
		''' </summary>
		Dim Spec As Integer
		Dim MarginPulse As Integer
		''' <summary>
		''' LimitDelay, ScanDelay and PulseDelay are Integers here, but MC07_SetOrgDelay takes all
		''' three as Short. The same narrowing rule and OverflowException range apply when they are
		''' written back.
		''' </summary>
		Dim LimitDelay As Integer
		Dim ScanDelay As Integer
		Dim PulseDelay As Integer
		''' <summary>
		''' CScanErrorPulse and PulseErrorPulse match the two Integer arguments of
		''' MC07_SetOrgErrorPulse in the same order, so they pass back without conversion.
		''' </summary>
		Dim CScanErrorPulse As Integer
		Dim PulseErrorPulse As Integer
		''' <summary>
		''' OffsetPulse and PresetPulse are Integers, as are the arguments of MC07_SetOrgOffsetPulse
		''' and MC07_SetOrgPresetPulse.
		''' </summary>
		Dim OffsetPulse As Integer
		Dim PresetPulse As Integer
	End Structure

	''' <summary>
	''' Eight Integers in sequential order form a 32-byte block, which is passed by reference to
	''' MC07_SetSpeedRate and filled by MC07_ReadSpeedRate. Field offsets are fixed by position, so
	''' FSpd is at 0 and DRateNo at 7 × 4 = 28. The field order must not change.
	''' </summary>
	Public Structure MC07_S_SPEED_RATE
		Dim FSpd As Integer
		Dim HighSpeed As Integer
		Dim LowSpeed As Integer
		Dim EndLowSpeed As Integer
		Dim SUArea As Integer
		Dim SDArea As Integer
		''' <summary>
		''' URateNo and DRateNo are Integers in this block, while the resolution number travels
		''' separately as a Short in ResolNo or pResolNo.
		''' </summary>
		Dim URateNo As Integer
		Dim DRateNo As Integer
	End Structure

	''' <summary>
	''' X sits at offset 0 and Y at offset 4 in an 8-byte block. The same layout is used for target,
	''' center, pass, absolute and incremental positions, which the interpolation and conversion
	''' calls take in pulses. Each coordinate covers -2,147,483,648 to 2,147,483,647.
	''' </summary>
	Public Structure MC07_S_XY_POSITION
		Dim X As Integer
		''' <summary>
		''' Swapping X and Y here would swap the axes for every call that takes this structure,
		''' because the native side reads Y only from offset 4.
		''' </summary>
		Dim Y As Integer
	End Structure

	' Interruption Callback function
	Public Delegate Sub PLPMC07CALLBACK(ByVal Status As Integer, ByVal UserData As Integer)


	' 4)Procedures Definition
	'-----------------------------------------------------------------------
	' Package : Module package
	'         : Board package
	'         : Axis package
	'         : I/O package
	' Area    : CtrlLib.DLL
	'         : _MC07MOD.bas
	'         : _MC07BD.bas
	'         : _MC07XD.bas
	'         : _MC07IO.bas
	'-----------------------------------------------------------------------

	'-----------------------------------------------------------------------
	' Function   :Initialize MC07 Library
	' Contents   :Initialize area of work of library
	' Parameters :(OUT)psResult - Address of return status
	' History    :87.04.14
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_Reset Lib "Mc07A.dll" (ByVal BoardNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read the Product ID and board version
	' Contents   :Read the Product ID and board version
	' Parameters :(IN)BoardNo - Board number.
	'            :(OUT)pBoardType - Product ID.
	'            :(OUT)pVersion - Board version
	'            :(OUT)psResult - Address of return status
	' Remark     :VariablesでBoardNoだけIN,他はOUT
	' History    :07.01.09
	'-----------------------------------------------------------------------
	Public Declare Function MC07_ReadBoardType Lib "Mc07A.dll" (ByVal BoardNo As Short, ByRef pBoardType As Short, ByRef pVersion As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Logical open device
	' Contents   :Open device
	' Parameters :(IN)BoardNo - Board number.
	'            :(IN)Axis - Axis number. Optional parameter, MC07_X|MC07_Y
	'            :(OUT)hDev - The pointer of handle. This variable must
	'            :            be initialized by 0
	'            :(OUT)psResult - Address of return status
	' Remark     : VariablesでBoardNo、Axisは全てIN
	'            : ‘−1’がerror、及び’0’はcheck
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'            :10.02.15, Restriction on number of open
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BOpen Lib "Mc07A.dll" (ByVal BoardNo As Short, ByVal Axis As Short, ByRef phDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Logical close device
	' Contents   :Close device
	' Parameters :(IN)hDev - The handle
	'            :(OUT)psResult - Address of return status
	' Remark     : VariablesでhDevIN、他はOUT
	'            :‘−1’がerror、及び’0’はcheck
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'            :10.02.15, Restriction on number of open
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BClose Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Clear error output
	' Contents   :Clear error output
	' Parameters :(IN)hDev - The handle
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_ClrError Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write data or output command with long format
	' Contents   :Write data or output command with long format
	' Parameters :(IN)hDev - The handle
	'            :(IN)Cmd - Command
	'            :(IN,OUT)pData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev, Cmd, pData, is (IN), pData is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_LWDrive Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal Cmd As Short, ByRef pData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   : not use
	' Contents   :Write data with long format
	' Parameters :(IN)hDev - The handle
	'            :(IN,OUT)pData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev, pData, is (IN), pData is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_LWData Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write data or output command with integer format
	' Contents   :Write data or output command with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)Cmd - Command
	'            :(IN,OUT)pData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev, Cmd, pData, is (IN), pData is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_IWDrive Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal Cmd As Short, ByRef psData As MC07_S_DATA, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write data with integer format
	' Contents   :Write data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN,OUT)pData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev, pData, is (IN), pData is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_IWData Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psData As MC07_S_DATA, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write drive big comand
	' Contents   :Write drive big comand
	' Parameters :(IN)hDev - The handle
	'            :(IN,OUT)pData - Pointer of first data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev, pCmd, is (IN), pCmd is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BWDriveCommand Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pCmd As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write drive big data
	' Contents   :Write drive big data
	' Parameters :(IN)hDev - The handle
	'            :(IN,OUT)pData - Pointer of first data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pdata is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BWDriveData1 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write drive big data
	' Contents   :Write drive big data
	' Parameters :(IN)hDev - The handle
	'            :(IN,OUT)pData - Pointer of first data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pdata is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BWDriveData2 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read trive big status
	' Contents   :Read trive big status
	' Parameters :(IN)hDev - The handle
	'            :(OUT)pStatus - Pointer of status
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pdata is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRStatus1 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read trive big status
	' Contents   :Read trive big status
	' Parameters :(IN)hDev - The handle
	'            :(OUT)pStatus - Pointer of status
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pdata is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRStatus2 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read trive big status
	' Contents   :Read trive big status
	' Parameters :(IN)hDev - The handle
	'            :(OUT)pStatus - Pointer of status
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pdata is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRStatus3 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read trive big status
	' Contents   :Read trive big status
	' Parameters :(IN)hDev - The handle
	'            :(OUT)pStatus - Pointer of status
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pdata is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRStatus4 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read trive big status
	' Contents   :Read trive big status
	' Parameters :(IN)hDev - The handle
	'            :(OUT)pStatus - Pointer of status
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pdata is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRStatus5 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read data with long format
	' Contents   :Read data with long format
	' Parameters :(IN)hDev - The handle
	'            :(IN,OUT)pData - Pointer of first data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pData is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_LRDrive Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write data with integer format
	' Contents   :Write data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN,OUT)pData - Pointer of first data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pData is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_IRDrive Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psData As MC07_S_DATA, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read drive big data
	' Contents   :Read drive big data
	' Parameters :(IN)hDev - The handle
	'            :(IN,OUT)pData - Pointer of first data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pdata is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRDriveData1 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read drive big data
	' Contents   :Read drive big data
	' Parameters :(IN)hDev - The handle
	'            :(IN,OUT)pData - Pointer of first data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,pData, is (IN), pdata is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRDriveData2 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write command and data, read data with long format
	' Contents   :Write command and data, read data with long format
	' Parameters :(IN)hDev - The handle
	'            :(IN)Cmd - Command
	'            :(IN)pWriteData - Pointer of write data
	'            :(OUT)pReadData - Pointer of read data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,Cmd,pWriteData,pReadData, is (IN), pReadData is allso OUT
	'            :‘-1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_LWRDrive Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal Cmd As Short, ByRef pWriteData As Integer, ByRef pReadData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Wait for ending of drive command
	' Contents   :Wait for ending of drive command
	' Parameters :(IN)hDev - The handle
	'            :(IN)WaitTime - Wait time
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,WaitTimeが(IN)、他はOUT
	'            :‘−1’がerror、及び’0’はcheck
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Declare Function MC07_BWaitDriveCommand Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal WaitTime As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Wait for comreg not full
	' Contents   :Wait for comreg not full
	' Parameters :(IN)hDev - The handle
	'            :(IN)WaitTime - Wait time
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev,WaitTime is (IN), others are (OUT)
	'            :‘−1’ is Error, ‘0’ is Checked
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BWaitComregNotFull Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal WaitTime As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Check during wait
	' Contents   :Check during wait
	' Parameters :(IN)hDev - The handle
	'            :(OUT)pWaitSts - Pointer of wait status
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev is (IN), others are (OUT)
	'            :‘−1’ is Error, ‘0’ is Checked
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BIsWait Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pWaitSts As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Break wait
	' Contents   :Break wait
	' Parameters :(IN)hDev - The handle
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev is (IN), others are (OUT)
	'            :‘−1’ is Error, ‘0’ is Checked
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BBreakWait Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Setting for rate
	' Contents   :Setting for rate
	' Parameters :(IN)hDev - The handle
	'            :(IN)ResolNo - The Resolution
	'            :(IN)pSpeedRate - Pointer of speed rate
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_SetSpeedRate Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal ResolNo As Short, ByRef psSpeedRate As MC07_S_SPEED_RATE, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read for rate
	' Contents   :Read for rate
	' Parameters :(IN)hDev - The handle
	'            :(OUT)pResolNo - Pointer of the resolution number
	'            :(OUT)pSpeedRate - Pointer of speed rate
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev is (IN), others are (OUT)
	'            :‘−1’ is Error, ‘0’ is Checked in VB
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_ReadSpeedRate Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pResolNo As Short, ByRef psSpeedRate As MC07_S_SPEED_RATE, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   : Write driving command for incremental straight completion
	' Contents   :Write driving command for incremental straight completion
	'-----------------------------------------------------------------------
	' Parameters :(IN)hDevX - Handle
	'            :(IN)hDevY - Handle
	'            :(IN)DrvSpec - Driving specification
	'            :(IN)psTargetPosition - absolute value (pulse)
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'-----------------------------------------------------------------------
	' Returns    :Boolean - true/false
	' History    :06.02.28
	'            :06.02.28
	'-----------------------------------------------------------------------
	Public Declare Function MC07_McIncStrCp Lib "Mc07A.dll" (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   : Write driving command for incremental circular completion
	' Contents   :Write driving command for incremental circular completion
	'-----------------------------------------------------------------------
	' Parameters :(IN)hDevX - Handle of X axis
	'            :(IN)hDevY - Handle of Y axis
	'            :(IN)DrvSpec - Driving specification
	'            :(IN)psCenterPosition - Circular Center Point  (pulse)
	'            :(IN)psTargetPosition - Absolute Value + Target Position (pulse)
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'-----------------------------------------------------------------------
	' Returns    :Boolean - true/false
	' History    :06.02.28
	'            :06.02.28
	'-----------------------------------------------------------------------
	Public Declare Function MC07_McIncCirCp Lib "Mc07A.dll" (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, ByVal Dir As Short, ByRef psCenterPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   : Get a short pulse during circular completion driving
	' Contents   :Get a short pulse during circular completion driving
	' Parameters :(IN)Dir - Driving direction
	'            :(IN)psCenterPosition - Circular Center Point  (pulse)
	'            :(IN)psTargetPosition - Absolute Value + Target Position (pulse)
	'            :(OUT)pShortPulse - Pointer of a short pulse
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	' Returns    :Boolean - true/false
	' History    :06.02.28
	'            :06.02.28
	'-----------------------------------------------------------------------
	Public Declare Function MC07_GetCirShortPulse Lib "Mc07A.dll" (ByVal Dir As Short, ByRef psCenterPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef pShortPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Calculate a center position for circular completion
	' Contents   :Calculate a center position for circular completion
	' Parameters :(IN)psPassPosition - Pass position  (pulse)
	'            :(IN)psTargetPosition - Target position (pulse)
	'            :(OUT)pDir - Pointer of driving direction
	'            :(OUT)psCenterPosition - Pointer of circular center position (pulse)
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            : '-1'がerror、及び'0'はcheck
	' Returns    :Boolean - true/false
	' History    :06.02.28
	'            :06.02.28
	'-----------------------------------------------------------------------
	Public Declare Function MC07_GetCirCenterPosition Lib "Mc07A.dll" (ByRef psPassPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef pDir As Short, ByRef psCenterPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Calculate increment from absolute
	' Contents   :Calculate increment from absolute
	' Parameters :(IN)hDevX - Handle of X axis
	'            :(IN)hDevY - Handle of Y axis
	'            :(IN)psAbsPosition - Pointer of the absolute
	'            :(OUT)psIncPosition - Pointer of the increment
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDevX,hDevY,psAbsPositionが(IN),他はOUT
	'            :Remarks when set NULL
	'            : '-1'がerror、及び'0'はcheck
	' History    :06.02.28
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_IncFromAbs Lib "Mc07A.dll" (ByVal hDevX As Integer, ByVal hDevY As Integer, ByRef psAbsPosition As MC07_S_XY_POSITION, ByRef psIncPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read origin status
	' Contents   :Read origin status
	' Parameters :(IN)hDev - The handle
	'            :(OUT)pStatus - Origin status
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'-----------------------------------------------------------------------
	Public Declare Function MC07_ReadOrgStatus Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Set of ORG
	' Contents   :Set of ORG
	' Parameters :(IN)hDev - The handle
	'            :(IN)Spec - Origin sequence specification
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_SetOrgSpec Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal Spec As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Set of ORG pulse at margin
	' Contents   :Set of ORG pulse at margin
	' Parameters :(IN)hDev - The handle
	'            :(IN)MarginPulse - Margin pulse
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_SetOrgMarginPulse Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal MarginPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Set of ORG punctuation time
	' Contents   :Set of ORG punctuation time
	' Parameters :(IN)hDev - The handle
	'            :(IN)LimitDelay - Limit punctuation time
	'            :(IN)ScanDelay - Search punctuation time
	'            :(IN)PulseDelay - Phase-C search punctuation time
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_SetOrgDelay Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal LimitDelay As Short, ByVal ScanDelay As Short, ByVal PulseDelay As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Set of ORG error pulse
	' Contents   :Set of ORG error pulse
	' Parameters :(IN)hDev - The handle
	'            :(IN)CScanErrorPulse - Search error pulse
	'            :(IN)CPulseErrorPulse - Phase-C search error pulse
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_SetOrgErrorPulse Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal CScanErrorPulse As Integer, ByVal PulseErrorPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Set of ORG offset pulse
	' Contents   :Set of ORG offset pulse
	' Parameters :(IN)hDev - The handle
	'            :(IN)OffsetPulse - Offset pulse
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_SetOrgOffsetPulse Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal OffsetPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Set of ORG preset pulse
	' Contents   :Set of ORG preset pulse
	' Parameters :(IN)hDev - The handle
	'            :(IN)PresetPulse - Preset pulse
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_SetOrgPresetPulse Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal PresetPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Read origin parameter
	' Contents   :Read origin parameter
	' Parameters :(IN)hDev - The handle
	'            :(OUT)psOrgParam - Origin parameter
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'-----------------------------------------------------------------------
	Public Declare Function MC07_ReadOrgParam Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psOrgParam As MC07_S_ORG_PARAM, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Reset ORG flag
	' Contents   :Reset ORG flag
	' Parameters :(IN)hDev - The handle
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_ResetOrgFlag Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Return to ORG point
	' Contents   :Return to ORG point
	' Parameters :(IN)hDev - The handle
	'            :(IN)OrgType - Return specification, MC07_ORG0$ ... MC07_ORG5%, MC07_ORG10%, MC07_ORG11%, MC07_ORG12%
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_Org Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal OrgType As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Open interruption control
	' Contents   :Open interruption control
	' Parameters :(IN)hDev - The handle
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'            :05.08.21 Changed API
	'-----------------------------------------------------------------------
	Public Declare Function MC07_OpenDevInt Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Close interruption control
	' Contents   :Close interruption control
	' Parameters :(IN)hDev - The handle
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'            :05.08.21 Changed API
	'-----------------------------------------------------------------------
	Public Declare Function MC07_CloseDevInt Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Set of interruption control CallBack function
	' Contents   :Set of interruption control CallBack function
	' Parameters :(IN)hDev - The handle
	'            :(IN)IntFactor - Interruption factor
	'            :(IN)Func - Function address
	'            :(IN)UserData - User data
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_SetIntCallBack Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal IntFactor As Integer, ByVal Func As PLPMC07CALLBACK, ByVal UserData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Interruption control event is sent
	' Contents   :Interruption control event is sent
	' Parameters :(IN)hDev - The handle
	'            :(IN)IntFactor - Interruption factor
	'            :(IN)hEvent - Event handle
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_SetIntEvent Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal IntFactor As Integer, ByVal hEvent As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :State reading of interruption control
	' Contents   :State reading of interruption control
	' Parameters :(IN)hDev - The handle
	'            :(IN)IntFactor - Interruption factor
	'            :(OUT)pStatus - The pointer of state
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_ReadIntStatus Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal IntFactor As Integer, ByRef pStatus As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Clear of interruption control
	' Contents   :Clear of interruption control
	' Parameters :(IN)hDev - The handle
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_ClearIntSet Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command with integer format
	' Contents   :Write hard configuration command with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)Cmd - Command
	'            :(IN)psData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_IWHardConfig Lib "Mc07A.dll" (ByVal hDev As Integer, ByVal Cmd As Short, ByRef psData As MC07_S_DATA, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command with integer format
	' Contents   :Write hard configuration command with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)psData - Pointer of command data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev, psData is (IN), psData is allso OUT
	'            :‘−1’ is Error, ‘0’ is Checked in VB
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BWHardConfigCommand Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pCmd As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)psData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev, psData is (IN), psData is allso OUT
	'            :‘−1’ is Error, ‘0’ is Checked in VB
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BWHardConfigData1 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)psData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev, psData is (IN), psData is allso OUT
	'            :‘−1’ is Error, ‘0’ is Checked in VB
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BWHardConfigData2 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)psData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev, psData is (IN), psData is allso OUT
	'            :‘−1’ is Error, ‘0’ is Checked in VB
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BWHardConfigData3 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)pStatus - Pointer of status
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	'            :Variables hDev is (IN), pStatus is (OUT)
	'            :‘−1’ is Error, ‘0’ is Checked
	' ture       :97.10.05, Updated
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRHardConfigStatus Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)pPauseStatus - Pointer of pause status
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRHardConfigPauseStatus Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)pStbyStatus - Pointer of standby status
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRHardConfigStbyStatus Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)pSigStatus - Pointer of signal status
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRHardConfigSigStatus Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)pData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	' WatBasicでは　Variables  hDev is (IN), pData number is (OUT)
	' VirtualBasicでは hDev, psData is (IN), psData
	'            :‘−1’ is Error, ‘0’ is Checked in VB
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRHardConfigData1 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)pData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	' WatBasicでは　Variables  hDev is (IN), pData number is (OUT)
	' VirtualBasicでは hDev, psData is (IN), psData
	'            :‘−1’ is Error, ‘0’ is Checked in VB
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRHardConfigData2 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Write hard configuration command and data with integer format
	' Contents   :Write hard configuration command and data with integer format
	' Parameters :(IN)hDev - The handle
	'            :(IN)pData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' Remark     :VirtualBasic  Solutions
	' WatBasicでは　Variables  hDev is (IN), pData number is (OUT)
	' VirtualBasicでは hDev, psData is (IN), psData
	'            :‘−1’ is Error, ‘0’ is Checked in VB
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BRHardConfigData3 Lib "Mc07A.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Set of data with integer format
	' Contents   :Set of data with integer format
	' Parameters :(IN)Data - Setting data
	'            :(OUT)psData - Pointer of data
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Sub MC07_SetData Lib "Mc07A.dll" (ByVal Data As Integer, ByRef psData As MC07_S_DATA)
	'-----------------------------------------------------------------------
	' Function   :Get data with integer format
	' Contents   :Get data with integer format
	' Parameters :(IN)psData - Pointer of data
	'            :(OUT)pData - Pointer of getting data
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_GetData Lib "Mc07A.dll" (ByRef psData As MC07_S_DATA) As Integer
	'-----------------------------------------------------------------------
	'Call size       :2048byte('98.01.23 set a change)
	' Function   :Open port
	' Contents   :Open port
	' Parameters :(IN)hDev - The handle
	'            :(IN)Port - Port number, MC07_IO_IN_PORT1% from MC07_IO_IN_PORT2% MC07_IO_OUT_PORT1% from MC07_IO_OUT_PORT2%
	'            :(OUT)phPort - Pointer of handle
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BPortOpen Lib "Mc07A.dll" (ByVal BoardNo As Short, ByVal IoPort As Short, ByRef phPort As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Close port
	' Contents   :Close port
	' Parameters :(IN)hDev - The handle
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BPortClose Lib "Mc07A.dll" (ByVal hPort As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Output data to output port
	' Contents   :Output data to output port
	' Parameters :(IN)hPort - The handle
	'            :(IN)pData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BPortOut Lib "Mc07A.dll" (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :Input data from input port
	' Contents   :Input data from input port
	' Parameters :(IN)hPort - The handle
	'            :(IN)pData - Pointer of data
	'            :(OUT)psResult - Address of return status
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_BPortIn Lib "Mc07A.dll" (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
	'-----------------------------------------------------------------------
	' Function   :16 bit data is considered unsigned
	' Contents   :16 bit data is considered unsigned
	' Parameters :(IN)Data - Signed data
	'            :(OUT)pData - Unsigned data
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_Unsigned16 Lib "Mc07A.dll" (ByVal Data As Short) As UShort
	'-----------------------------------------------------------------------
	' Function   :16 bit data is considered signed
	' Contents   :16 bit data is considered signed
	' Parameters :(IN)Data - Unsigned data
	'            :(OUT)pData - Signed data
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_Signed16 Lib "Mc07A.dll" (ByVal Data As UShort) As Short
	'-----------------------------------------------------------------------
	' Function   :32 bit data is considered unsigned
	' Contents   :32 bit data is considered unsigned
	' Parameters :(IN)Data - Signed data
	'            :(OUT)pData - Unsigned data
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_Unsigned32 Lib "Mc07A.dll" (ByVal Data As Integer) As UInteger
	'-----------------------------------------------------------------------
	' Function   :32 bit data is considered signed
	' Contents   :32 bit data is considered signed
	' Parameters :(IN)Data - Unsigned data
	'            :(OUT)pData - Signed data
	' History    :87.9.13
	'            :97.10.05, Updated over Windows32
	'-----------------------------------------------------------------------
	Public Declare Function MC07_Signed32 Lib "Mc07A.dll" (ByVal Data As UInteger) As Integer
End Module
End Namespace
