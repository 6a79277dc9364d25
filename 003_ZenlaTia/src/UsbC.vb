' Declares the managed side of a native motion-control USB library: structures that mirror its C
' layouts, Short and Integer constants for unit numbers, axes and port selection, and Declare
' bindings into the DLL. Callers open a unit, axis or port with an Open call that writes an
' Integer handle through a ByRef argument. They pass that handle to the matching family of calls
' and release it with the paired Close. All calls except the data-conversion helpers at the end
' take a MC07_S_RESULT by reference and return a Boolean, so that result structure is state every
' call writes. Structures with fixed arrays must have Initialize called before they reach the DLL.
Imports System.Runtime.InteropServices

''' <summary>
''' DALVORIX USBライブラリー関連
''' </summary>
Module UsbC

#Region "構造体(USB)"

    ''' <summary>
    ''' Every structure here uses VB's default sequential layout, so the order and types of its
    ''' fields fix the byte offsets the native side reads; reordering or retyping a field shifts
    ''' everything after it.
    ''' </summary>
    Structure MC07_S_UNIT_INFO
        ''' <summary>
        ''' ByValArray embeds the array inline with exactly SizeConst elements instead of passing a
        ''' pointer, so the managed array must hold 10 Shorts, 20 bytes.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)>
        Public UnitType() As Short

        ''' <summary>
        ''' A VB structure cannot have a parameterless constructor, so UnitType starts as Nothing;
        ''' call this on each new instance before passing it to MC07_ReadUnitInfo.
        ''' </summary>
        Public Sub Initialize()
            ' ReDim takes the upper bound, so 9 gives indices 0 through 9, the ten elements
            ' SizeConst declares; every Initialize in this module keeps the bound one below
            ' SizeConst in the same way.
            ReDim UnitType(9)   ' メモリ確保
        End Sub
    End Structure
    ''' <summary>
    ''' Filled by MC07_IRADData with sixteen Shorts in one call; Initialize must run first for the
    ''' same reason as in MC07_S_UNIT_INFO.
    ''' </summary>
    Structure MC07_S_AD_DATA
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)>
        Public Data() As Short

        Public Sub Initialize()
            ReDim Data(15)
        End Sub
    End Structure
    ''' <summary>
    ''' Passed with MC07_S_DATA_BUF and a Count to MC07_BufWDrive; both arrays marshal exactly 16
    ''' elements, so a Count above 16 reaches past what is sent.
    ''' </summary>
    Structure MC07_S_COMMAND_BUF
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)>
        Public Command() As Short

        Public Sub Initialize()
            ReDim Command(15)   ' メモリ確保
        End Sub
    End Structure
    ''' <summary>
    ''' Unlike the command buffer its elements are Integer, so it marshals 16 × 4 = 64 bytes against
    ''' the command buffer's 32.
    ''' </summary>
    Structure MC07_S_DATA_BUF
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)>
        Public Data() As Integer

        Public Sub Initialize()
            ReDim Data(15)      ' メモリ確保
        End Sub
    End Structure
    ''' <summary>
    ''' Filled whole by MC07_AllRStatus; sixteen Shorts inline, so Initialize is required before the
    ''' call.
    ''' </summary>
    Structure MC07_S_STATUS_BUF
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)>
        Public Status() As Short

        Public Sub Initialize()
            ReDim Status(15)    ' メモリ確保
        End Sub
    End Structure
    ''' <summary>
    ''' Four Shorts, 8 bytes with no padding; MC07_S_UNIT_MCM_ERROR_STATUS repeats it once per axis.
    ''' </summary>
    Structure MC07_S_AXIS_MCM_ERROR_STATUS
        Public ErrorCode As Short             ' 内部処理エラーコード
        Public MccErrorStatus As Short           ' MCC エラーステータス
        Public MccErrorStatusMask As Short           ' MCC エラーステータスマスク
        Public OriginErrorStatus As Short           ' 原点復帰エラーステータス
    End Structure
    ''' <summary>
    ''' A single Integer wrapped in a structure so the unit-level info can carry one per axis with a
    ''' fixed 4-byte stride.
    ''' </summary>
    Structure MC07_S_AXIS_MCM_INFO
        Public Address As Integer    ' シートプログラムアドレス
    End Structure
    Structure MC07_S_AXIS_MCM_SPEC
        Public Spec As Short            ' 各軸MCM起動仕様
    End Structure
    Structure MC07_S_AXIS_MCM_START_DATA
        Public Address As Integer               ' シートプログラムアドレス
    End Structure
    ''' <summary>
    ''' Status sits at offset 0, NopData at 2 and Data at 4, giving 8 bytes with no padding because
    ''' the two Shorts exactly fill the slot before the Integer.
    ''' </summary>
    Structure MC07_S_AXIS_MCM_STATUS
        Public Status As Short            ' 各軸MCMステータス
        Public NopData As Short            ' NOPコマンドデータ
        Public Data As Integer               ' コマンドデータ
    End Structure
    ''' <summary>
    ''' Command is a 2-byte Short and Data a 4-byte Integer; default alignment puts Data at offset
    ''' 4, leaving two padding bytes after Command, so each element is 8 bytes. MC07_LWDriveBuf
    ''' sends an array of these, so that 8-byte stride is what the native side steps by.
    ''' </summary>
    Structure MC07_S_COMMAND_DATA
        Public Command As Short             ' コマンド
        Public Data As Integer                ' データ
    End Structure
    ''' <summary>
    ''' Six Shorts, 12 bytes, filled by MC07_UPortIn and embedded as InPort at the end of
    ''' MC07_S_UNIT_STATUS.
    ''' </summary>
    Structure MC07_S_IN_PORT
        Public Gpin As Short                ' 入力ポート
        Public Gp0in As Short                ' 入力ポート0
        Public Gp1in As Short                ' 入力ポート1
        Public Exp0in As Short                ' 入力ポート0(EXP0)
        Public Exp1in As Short                ' 入力ポート1(EXP1)
        Public Ctlp0in As Short                ' 入力ポート0(CTLP0)
    End Structure
    ''' <summary>
    ''' Nine Integers read back in one call by MC07_ReadOrgParam. Spec and the three delays are
    ''' Integer here but Short in MC07_SetOrgSpec and MC07_SetOrgDelay, so a value read back must
    ''' lie in -32768..32767 to be written again; CShort raises OverflowException otherwise.
    ''' </summary>
    Structure MC07_S_ORG_PARAM
        Public Spec As Integer                 ' 原点復帰仕様
        Public MarginPulse As Integer                 ' 走行マージンパルス数
        Public LimitDelay As Integer                 ' リミットセンサON時進行ディレイタイマ
        Public ScanDelay As Integer                 ' スキャン角速度検出タイミングディレイタイマ
        Public PulseDelay As Integer                 ' 出力パルス数ディレイタイマ
        Public CScanErrorPulse As Integer                 ' CSCAN時出力パルス数エラー検出パルス数
        Public PulseErrorPulse As Integer                 ' パルス数出力時出力パルス数エラー検出パルス数
        Public OffsetPulse As Integer                 ' 原点後進パルス数
        Public PresetPulse As Integer                 ' 原点位置設定パルス
    End Structure
    ''' <summary>
    ''' Mirrors MC07_S_IN_PORT member for member, 12 bytes; MC07_UPortOut, MC07_UPortOrOut and
    ''' MC07_UPortAndOut take it with an IoPortSel of the same Integer type as the MC07_SEL_ port
    ''' constants.
    ''' </summary>
    Structure MC07_S_OUT_PORT
        Public Gpout As Short                ' 出力ポート
        Public Gp0out As Short                ' 出力ポート0
        Public Gp1out As Short                ' 出力ポート1
        Public Exp0out As Short                ' 出力ポート0(EXP0)
        Public Exp1out As Short                ' 出力ポート1(EXP1)
        Public Ctlp0out As Short                ' 出力ポート0(CTLP0)
    End Structure
    ''' <summary>
    ''' Ten Integers, 40 bytes, written by MC07_SetSpeedRate and read back by MC07_ReadSpeedRate,
    ''' each alongside a separate Short resolution number that is not part of the structure.
    ''' </summary>
    Structure MC07_S_SPEED_RATE
        Public FSpd As Integer               ' FSPパルス速度
        Public HighSpeed As Integer               ' 高速駆動時目標速度
        Public LowSpeed As Integer               ' S字-台形駆動時低速部速度
        Public EndLowSpeed As Integer               ' 逆転後低速部再駆動速度
        Public SUArea As Integer               ' 台形加速領域速度
        Public SDArea As Integer               ' 台形減速領域速度
        Public SUH As Integer               ' 台形加速度
        Public SDH As Integer               ' 台形減速度
        Public URateNo As Integer               ' 加速レートNo.
        Public DRateNo As Integer               ' 減速レートNo.
    End Structure
    ''' <summary>
    ''' Same 8-byte shape as MC07_S_COMMAND_DATA: Status1 at offset 0, two padding bytes, Data at
    ''' offset 4.
    ''' </summary>
    Structure MC07_S_STATUS_DATA
        Public Status1 As Short                ' ステータス1
        Public Data As Integer               ' データ
    End Structure
    ''' <summary>
    ''' Four 8-byte axis entries at offsets 0, 8, 16 and 24, then the 12-byte OutPort at 32, 44
    ''' bytes in all; MC07_UWDriveIo and MC07_UWRDrive receive the whole structure by reference
    ''' whatever AxisSel holds.
    ''' </summary>
    Structure MC07_S_UNIT_COMMAND
        Public X As MC07_S_COMMAND_DATA    ' X軸コマンド
        Public Y As MC07_S_COMMAND_DATA    ' Y軸コマンド
        Public Z As MC07_S_COMMAND_DATA    ' Z軸コマンド
        Public A As MC07_S_COMMAND_DATA    ' A軸コマンド
        Public OutPort As MC07_S_OUT_PORT      ' 出力ポート
    End Structure
    ''' <summary>
    ''' Four 8-byte error entries back to back, 32 bytes, in the fixed X, Y, Z, A order that the
    ''' MC07_SEL_ bits also follow from low to high.
    ''' </summary>
    Structure MC07_S_UNIT_MCM_ERROR_STATUS
        Public X As MC07_S_AXIS_MCM_ERROR_STATUS   ' X軸エラー情報
        Public Y As MC07_S_AXIS_MCM_ERROR_STATUS   ' Y軸エラー情報
        Public Z As MC07_S_AXIS_MCM_ERROR_STATUS   ' Z軸エラー情報
        Public A As MC07_S_AXIS_MCM_ERROR_STATUS   ' A軸エラー情報
    End Structure
    ''' <summary>
    ''' SheetNo is a Short ahead of Integer-aligned axis entries, so X starts at offset 4 after two
    ''' padding bytes, then Y at 8, Z at 12 and A at 16, for 20 bytes.
    ''' </summary>
    Structure MC07_S_UNIT_MCM_INFO
        Public SheetNo As Short              ' シート番号
        Public X As MC07_S_AXIS_MCM_INFO      ' X軸情報
        Public Y As MC07_S_AXIS_MCM_INFO      ' Y軸情報
        Public Z As MC07_S_AXIS_MCM_INFO      ' Z軸情報
        Public A As MC07_S_AXIS_MCM_INFO      ' A軸情報
    End Structure
    Structure MC07_S_UNIT_MCM_SPEC
        Public X As MC07_S_AXIS_MCM_SPEC    ' X軸仕様
        Public Y As MC07_S_AXIS_MCM_SPEC    ' Y軸仕様
        Public Z As MC07_S_AXIS_MCM_SPEC    ' Z軸仕様
        Public A As MC07_S_AXIS_MCM_SPEC    ' A軸仕様
    End Structure
    Structure MC07_S_UNIT_MCM_START_DATA
        Public X As MC07_S_AXIS_MCM_START_DATA   ' X軸起動データ
        Public Y As MC07_S_AXIS_MCM_START_DATA   ' Y軸起動データ
        Public Z As MC07_S_AXIS_MCM_START_DATA   ' Z軸起動データ
        Public A As MC07_S_AXIS_MCM_START_DATA   ' A軸起動データ
    End Structure
    ''' <summary>
    ''' Offsets are McmStatus1 0, McmStatus2 2, X 4, Y 12, Z 20, A 28, then Gpin 36, Ctlp0in 38,
    ''' Exp0in 40 and Exp1in 42, 44 bytes in all; the input Shorts come in a different order from
    ''' MC07_S_IN_PORT, so they cannot be copied across by position.
    ''' </summary>
    Structure MC07_S_UNIT_MCM_STATUS
        Public McmStatus1 As Short                ' MCMステータス1
        Public McmStatus2 As Short                ' MCMステータス2
        Public X As MC07_S_AXIS_MCM_STATUS      ' X軸ステータス
        Public Y As MC07_S_AXIS_MCM_STATUS      ' Y軸ステータス
        Public Z As MC07_S_AXIS_MCM_STATUS      ' Z軸ステータス
        Public A As MC07_S_AXIS_MCM_STATUS      ' A軸ステータス
        Public Gpin As Short                ' 入力ポート
        Public Ctlp0in As Short                ' 入力ポート0(CTLP0)
        Public Exp0in As Short                ' 入力ポート0(EXP0)
        Public Exp1in As Short                ' 入力ポート1(EXP1)

    End Structure
    ''' <summary>
    ''' Per-axis 8-byte replies at 0, 8, 16 and 24, then InPort at 32; filled by MC07_UWRDrive,
    ''' MC07_URStatus1Io and MC07_URStatus1PcntIo.
    ''' </summary>
    Structure MC07_S_UNIT_STATUS
        Public X As MC07_S_STATUS_DATA      ' X軸応答データ
        Public Y As MC07_S_STATUS_DATA      ' Y軸応答データ
        Public Z As MC07_S_STATUS_DATA      ' Z軸応答データ
        Public A As MC07_S_STATUS_DATA      ' A軸応答データ
        Public InPort As MC07_S_IN_PORT        ' 入力ポート　
    End Structure
    ''' <summary>
    ''' Two Integers, X then Y, used for target, centre, pass and absolute or incremental positions
    ''' by the interpolation and circle calls.
    ''' </summary>
    Structure MC07_S_XY_POSITION
        Public X As Integer               ' X座標
        Public Y As Integer               ' Y座標
    End Structure
#End Region

#Region "構造体(モジュール)"
    ''' <summary>
    ''' Written by reference in every call except the conversion helpers, so one initialized
    ''' instance can be reused across calls; Initialize must run first because the array starts as
    ''' Nothing.
    ''' </summary>
    Structure MC07_S_RESULT                                 ' ライブラリー処理結果情報
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public MC07_Result() As Short

        Public Sub Initialize()
            ReDim MC07_Result(3)      ' メモリ確保
        End Sub
    End Structure
#End Region

#Region "構造体(ドライブ関連)"
    ''' <summary>
    ''' Four Shorts inline, 8 bytes; MC07_SetData fills it from an Integer and MC07_GetData returns
    ''' an Integer from it, which is how values reach MC07_IWDrive, MC07_IWData and MC07_IRDrive,
    ''' while the L-prefixed variants take an Integer directly.
    ''' </summary>
    Structure MC07_S_DATA
        '32BIT共用体
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public MC07_Data() As Short                           ' デバイスドライバーデータ配列

        Public Sub Initialize()
            ReDim MC07_Data(3)      ' メモリ確保
        End Sub
    End Structure
#End Region

#Region "定数領域(モジュール)"
    ''' <summary>
    ''' Unit numbers are &amp;H2000 plus the unit index, so unit 3 is &amp;H2000 + 3 = &amp;H2003;
    ''' they are Short to match the UnitNo parameter of MC07_Environment, MC07_ReadUnitInfo,
    ''' MC07_UOpen, MC07_BOpen and MC07_BPortOpen.
    ''' </summary>
    Public Const MC07_USB_UNIT_0 As Short = &H2000S               ' USB MCMユニット#0
    Public Const MC07_USB_UNIT_1 As Short = &H2001S               ' USB MCMユニット#1
    Public Const MC07_USB_UNIT_2 As Short = &H2002S               ' USB MCMユニット#2
    Public Const MC07_USB_UNIT_3 As Short = &H2003S               ' USB MCMユニット#3
    Public Const MC07_USB_UNIT_4 As Short = &H2004S               ' USB MCMユニット#4
    Public Const MC07_USB_UNIT_5 As Short = &H2005S               ' USB MCMユニット#5
    Public Const MC07_USB_UNIT_6 As Short = &H2006S               ' USB MCMユニット#6
    Public Const MC07_USB_UNIT_7 As Short = &H2007S               ' USB MCMユニット#7
    Public Const MC07_USB_UNIT_8 As Short = &H2008S               ' USB MCMユニット#8
    Public Const MC07_USB_UNIT_9 As Short = &H2009S               ' USB MCMユニット#9
#End Region

#Region "定数領域(ドライブ関連)"
    ''' <summary>
    ''' Axis indices 0 to 3 are plain Shorts for single-axis parameters such as Axis in MC07_BOpen,
    ''' MC07_UWriteMcmRam and MC07_UReadMcmRam; the matching selection bit is 1 shifted left by the
    ''' index, e.g. MC07_Z = 2 gives 1 &lt;&lt; 2 = 4 = MC07_SEL_Z.
    ''' </summary>
    Public Const MC07_X As Short = 0                   ' X軸MCMを示す
    Public Const MC07_Y As Short = 1                   ' Y軸MCMを示す
    Public Const MC07_Z As Short = 2                   ' Z軸MCMを示す
    Public Const MC07_A As Short = 3                   ' A軸MCMを示す

    Public Const MC07_EX_UNIT_COMM_RATE_5 As Short = 2                   ' 転送レート　5Mbps
    Public Const MC07_EX_UNIT_COMM_16BIT As Short = &H0
    Public Const MC07_EX_UNIT_COMM_32BIT As Short = &H1
    ''' <summary>
    ''' START, STOP and DISC_LATCH_CLR are the consecutive codes 0, 1 and 2 rather than single bits,
    ''' so 1 Or 2 = 3 names none of them and they are used one at a time.
    ''' </summary>
    Public Const MC07_EX_UNIT_COMM_START As Short = &H0                 ' IO転送スタート
    Public Const MC07_EX_UNIT_COMM_STOP As Short = &H1                 ' IO転送停止
    Public Const MC07_EX_UNIT_COMM_DISC_LATCH_CLR As Short = &H2                 ' IO転送表示ラッチクリア

    ''' <summary>
    ''' Indices 0 to 5; the five numbered statuses also have single-read calls, MC07_BRStatus1 to
    ''' MC07_BRStatus5.
    ''' </summary>
    Public Const MC07_STATUS1 As Short = 0                   ' ステータス1
    Public Const MC07_STATUS2 As Short = 1                   ' ステータス2
    Public Const MC07_STATUS3 As Short = 2                   ' ステータス3
    Public Const MC07_STATUS4 As Short = 3                   ' ステータス4
    Public Const MC07_STATUS5 As Short = 4                   ' ステータス5
    Public Const MC07_ORG_STATUS As Short = 5                   ' 原点ステータス

    ''' <summary>
    ''' Port indices 0 to 7 are consecutive Shorts, unlike the Integer MC07_SEL_ port masks below;
    ''' MC07_EXP0_IN is 2 while MC07_SEL_EXP0_IN is &amp;H40000, so the two sets are not
    ''' interchangeable.
    ''' </summary>
    Public Const MC07_GP_IN As Short = 0                   ' IOポートの入力偶数個数が奇数の場合　0 OFF 0以外 ON
    Public Const MC07_GP_OUT As Short = 1                   ' IOポートの出力偶数個数が奇数の場合　0 OFF 0以外 ON
    Public Const MC07_EXP0_IN As Short = 2                   ' IOポートの入力偶数個数が奇数の場合　0 OFF 0以外 ON
    Public Const MC07_EXP1_IN As Short = 3                   ' IOポートの入力偶数個数が奇数の場合　0 OFF 0以外 ON
    Public Const MC07_EXP0_OUT As Short = 4                   ' IOポートの出力偶数個数が奇数の場合　0 OFF 0以外 ON
    Public Const MC07_EXP1_OUT As Short = 5                   ' IOポートの出力偶数個数が奇数の場合　0 OFF 0以外 ON
    Public Const MC07_CTLP0_IN As Short = 6                   ' IOポートの入力偶数個数が奇数の場合　0 OFF 0以外 ON
    Public Const MC07_CTLP0_OUT As Short = 7                   ' IOポートの出力偶数個数が奇数の場合　0 OFF 0以外 ON

    ''' <summary>
    ''' Values run 0 to 5 and then jump to 10, 11 and 12, so code that loops or range-checks over
    ''' these must not assume they are contiguous.
    ''' </summary>
    Public Const MC07_ORG0 As Short = 0                   ' CSCANパルス出力速度　
    Public Const MC07_ORG1 As Short = 1                   ' パルス出力速度 2^n (n:1〜6)    MC07-RBは 3^n (n:1〜6)
    Public Const MC07_ORG2 As Short = 2                   ' SSTOPパルス出力速度)    MC07-RBは 3^n (n:1〜6)
    Public Const MC07_ORG3 As Short = 3                   ' リミットセンサON時限時逆転＆パルス出力速度)
    Public Const MC07_ORG4 As Short = 4                   ' リミットセンサ検出後遅延
    Public Const MC07_ORG5 As Short = 5                   ' スキャン角速度検出タイミングディレイ
    Public Const MC07_ORG10 As Short = 10                  ' ストッパー方式　＋方向
    Public Const MC07_ORG11 As Short = 11                  ' ストッパー方式　−方向
    Public Const MC07_ORG12 As Short = 12                  ' 原点センサー方式　原点近接域　二段方式

    ''' <summary>
    ''' 0 and 1, Short like the Dir parameters of the circular calls.
    ''' </summary>
    Public Const MC07_CCW As Short = 0                   ' 原点方向　逆転
    Public Const MC07_CW As Short = 1                   ' 原点方向　正転

    ''' <summary>
    ''' One bit per axis in X, Y, Z, A order, combined with Or to address several axes through a
    ''' single Integer AxisSel.
    ''' </summary>
    Public Const MC07_SEL_X As Integer = &H1                 ' X軸MCMを示す
    Public Const MC07_SEL_Y As Integer = &H2                 ' Y軸MCMを示す
    Public Const MC07_SEL_Z As Integer = &H4                 ' Z軸MCMを示す
    Public Const MC07_SEL_A As Integer = &H8                 ' A軸MCMを示す

    ''' <summary>
    ''' Each pair is the Or of its single-axis bits, e.g. X with Z is &amp;H1 Or &amp;H4 = &amp;H5
    ''' and Y with A is &amp;H2 Or &amp;H8 = &amp;HA.
    ''' </summary>
    Public Const MC07_SEL_X_Y As Integer = &H3                 ' X軸、Y軸MCMを示す
    Public Const MC07_SEL_X_Z As Integer = &H5                 ' X軸、Z軸MCMを示す
    Public Const MC07_SEL_X_A As Integer = &H9                 ' X軸、A軸MCMを示す
    Public Const MC07_SEL_Y_Z As Integer = &H6                 ' Y軸、Z軸MCMを示す
    Public Const MC07_SEL_Y_A As Integer = &HA                 ' Y軸、A軸MCMを示す
    Public Const MC07_SEL_Z_A As Integer = &HC                 ' Z軸、A軸MCMを示す

    ''' <summary>
    ''' Three-axis masks follow the same rule: X, Z and A is &amp;H1 Or &amp;H4 Or &amp;H8 =
    ''' &amp;HD.
    ''' </summary>
    Public Const MC07_SEL_X_Y_Z As Integer = &H7                 ' X軸、Y軸、Z軸MCMを示す
    Public Const MC07_SEL_X_Y_A As Integer = &HB                 ' X軸、Y軸、A軸MCMを示す
    Public Const MC07_SEL_X_Z_A As Integer = &HD                 ' X軸、Z軸、A軸MCMを示す
    Public Const MC07_SEL_Y_Z_A As Integer = &HE                 ' Y軸、Z軸、A軸MCMを示す

    ''' <summary>
    ''' All four bits set; with 4 singles, 6 pairs, 4 triples and this one, each of the 15 non-zero
    ''' combinations has a named constant.
    ''' </summary>
    Public Const MC07_SEL_X_Y_Z_A As Integer = &HF                   ' X軸、Y軸、Z軸、A軸MCMを示す

    ''' <summary>
    ''' Outputs use the low 16 bits and inputs the high 16, and each input bit is its output bit
    ''' shifted left by 16: CTLP0 &amp;H2 becomes &amp;H20000 and EXP0 &amp;H4 becomes &amp;H40000,
    ''' so Or-ing input and output masks keeps every bit distinct.
    ''' </summary>
    Public Const MC07_SEL_GP_OUT As Integer = &H1                   ' 出力ポートを示す
    Public Const MC07_SEL_EXP0_OUT As Integer = &H4                   ' 出力ポート0(EXP0)を示す
    Public Const MC07_SEL_EXP1_OUT As Integer = &H8                   ' 出力ポート1(EXP1)を示す
    Public Const MC07_SEL_CTLP0_OUT As Integer = &H2                   ' 出力ポート0(CTLP0)を示す
    ''' <summary>
    ''' &amp;HC is EXP0 &amp;H4 Or EXP1 &amp;H8; likewise &amp;HC0000 on the input side is
    ''' &amp;H40000 Or &amp;H80000.
    ''' </summary>
    Public Const MC07_SEL_EXP0_EXP1_OUT As Integer = &HC             ' 出力ポート0、1(EXP0、EXP1)を示す
    Public Const MC07_SEL_GP_IN As Integer = &H10000                 ' 入力ポートを示す
    Public Const MC07_SEL_EXP0_IN As Integer = &H40000                 ' 入力ポート0(EXP0)を示す
    Public Const MC07_SEL_EXP1_IN As Integer = &H80000                 ' 入力ポート1(EXP1)を示す
    Public Const MC07_SEL_CTLP0_IN As Integer = &H20000                 ' 入力ポート0(CTLP0)を示す
    Public Const MC07_SEL_EXP0_EXP1_IN As Integer = &HC0000             ' 入力ポート0、1(EXP0、EXP1)を示す
#End Region

#Region "関数(USB)"
    ''' <summary>
    ''' Both take a unit number rather than a handle, so they need no prior Open; the Boolean return
    ''' is marshaled as the 4-byte Win32 BOOL that Declare uses by default.
    ''' </summary>
    Declare Function MC07_Environment Lib "Mc07UsbC.dll" (ByVal UnitNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_EnvironmentEx Lib "Mc07UsbC.dll" (ByVal UnitNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' MC07_S_UNIT_INFO must be initialized first so its ten-element array exists when the
    ''' marshaler copies it in and out.
    ''' </summary>
    Declare Function MC07_ReadUnitInfo Lib "Mc07UsbC.dll" (ByVal UnitNo As Short, ByRef psUnitInfo As MC07_S_UNIT_INFO, ByRef psResult As MC07_S_RESULT) As Boolean

    '■■■■ ドライブ関連 ■■■■
    Declare Function MC07_UOpen Lib "Mc07UsbC.dll" (ByVal UnitNo As Short, ByRef phUnit As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    ''' <summary>
    ''' Releases the handle MC07_UOpen wrote into phUnit; every U-prefixed call takes that same
    ''' Integer hUnit, as do MC07_BRADData and MC07_IRADData, and since unit, device and port
    ''' handles are all Integer the compiler cannot catch one passed in place of another.
    ''' </summary>
    Declare Function MC07_UClose Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UClrError Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The setter takes its three settings by value while MC07_URExUnitCommMode returns the same
    ''' three through ByRef Shorts, so a written mode can be read back for comparison.
    ''' </summary>
    Declare Function MC07_UWExUnitCommMode Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal CommRate As Short, ByVal RetryCount As Short, ByVal IoBit As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UWExUnitCommControl Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal ControlSel As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_URExUnitCommStatus Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_URExUnitCommMode Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByRef pCommRate As Short, ByRef pRetryCount As Short, ByRef pIoBit As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Reads one Short for the given Signal, while MC07_IRADData fills all sixteen entries of
    ''' MC07_S_AD_DATA at once; both run on the unit handle, not an axis handle.
    ''' </summary>
    Declare Function MC07_BRADData Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal Signal As Short, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_IRADData Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByRef psData As MC07_S_AD_DATA, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' MC07_UWDriveIo only writes and carries an extra IoPortSel, while MC07_UWRDrive also fills a
    ''' MC07_S_UNIT_STATUS in the same call.
    ''' </summary>
    Declare Function MC07_UWDriveIo Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal IoPortSel As Integer, ByRef psUnitCmd As MC07_S_UNIT_COMMAND, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UWRDrive Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitCmd As MC07_S_UNIT_COMMAND, ByRef psUnitStatus As MC07_S_UNIT_STATUS, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_URStatus1Io Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal IoPortSel As Integer, ByRef psUnitStatus As MC07_S_UNIT_STATUS, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_URStatus1PcntIo Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal IoPortSel As Integer, ByRef psUnitStatus As MC07_S_UNIT_STATUS, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_UPortOut Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal IoPortSel As Integer, ByRef psOutPort As MC07_S_OUT_PORT, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UPortOrOut Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal IoPortSel As Integer, ByRef psOutPort As MC07_S_OUT_PORT, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UPortAndOut Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal IoPortSel As Integer, ByRef psOutPort As MC07_S_OUT_PORT, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UPortIn Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal IoPortSel As Integer, ByRef psInPort As MC07_S_IN_PORT, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_UReadMcmStatus Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmStatus As MC07_S_UNIT_MCM_STATUS, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UReadMcmErrorStatus Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmErrorStatus As MC07_S_UNIT_MCM_ERROR_STATUS, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Spec0 is unit-wide with no AxisSel, while Spec1 to Spec3 go per axis through
    ''' MC07_S_UNIT_MCM_SPEC and an AxisSel; each setter has a getter of identical shape.
    ''' </summary>
    Declare Function MC07_USetMcmSpec0 Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal Spec As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UGetMcmSpec0 Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByRef pSpec As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_USetMcmSpec1 Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UGetMcmSpec1 Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_USetMcmSpec2 Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UGetMcmSpec2 Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_USetMcmSpec3 Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UGetMcmSpec3 Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Password is a Byte array passed ByVal, which the marshaler sends as a pointer to its first
    ''' element with no length argument beside it.
    ''' </summary>
    Declare Function MC07_UReleaseMcmSheetLock Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal SheetNo As Short, ByVal Password() As Byte, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UDownloadMcmSheet Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal SheetNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' RAM access is per single axis, so Axis is a Short index such as MC07_X rather than a
    ''' selection mask; one MC07_S_COMMAND_DATA moves at the given Address.
    ''' </summary>
    Declare Function MC07_UWriteMcmRam Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal Axis As Short, ByVal Address As Integer, ByRef psCmdData As MC07_S_COMMAND_DATA, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UReadMcmRam Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal Axis As Short, ByVal Address As Integer, ByRef psCmdData As MC07_S_COMMAND_DATA, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_UReadMcmInfo Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmInfo As MC07_S_UNIT_MCM_INFO, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' WaitTime is a Short, so the longest wait it can express is 32767 of whatever unit the DLL
    ''' counts in.
    ''' </summary>
    Declare Function MC07_UWaitMcmReady Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal WaitTime As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UReadMcmWaitStatus Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef pWaitSts As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UBreakMcmWait Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Start takes per-axis addresses in MC07_S_UNIT_MCM_START_DATA; pause, restart and the two
    ''' stop calls need only the axis mask.
    ''' </summary>
    Declare Function MC07_UStartMcm Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psUnitMcmStartData As MC07_S_UNIT_MCM_START_DATA, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UPauseMcm Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_URestartMcm Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_UFsstopMcm Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_USlstopMcm Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_UClrMcmError Lib "Mc07UsbC.dll" (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

#End Region

#Region "関数(ドライブ関連)"
    ''' <summary>
    ''' Opens one axis of a unit and writes its handle into phDev; each call below that takes hDev,
    ''' hDevX or hDevY needs a handle from here, and MC07_BClose releases it.
    ''' </summary>
    Declare Function MC07_BOpen Lib "Mc07UsbC.dll" (ByVal UnitNo As Short, ByVal Axis As Short, ByRef phDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BClose Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_ClrError Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Both buffers must have had Initialize called, since their arrays are marshaled inline at the
    ''' fixed length of sixteen.
    ''' </summary>
    Declare Function MC07_BufWDrive Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef psCmdBuf As MC07_S_COMMAND_BUF, ByRef psDataBuf As MC07_S_DATA_BUF, ByVal Count As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    ''' <summary>
    ''' The L-prefixed calls pass an Integer by reference, while the I-prefixed ones pass a
    ''' MC07_S_DATA that MC07_SetData fills from an Integer.
    ''' </summary>
    Declare Function MC07_LWDrive Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal Cmd As Short, ByRef pData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_LWData Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_IWDrive Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal Cmd As Short, ByRef psData As MC07_S_DATA, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_IWData Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef psData As MC07_S_DATA, ByRef psResult As MC07_S_RESULT) As Boolean
    ''' <summary>
    ''' CmdDataBuf is a ByVal array of 8-byte MC07_S_COMMAND_DATA elements marshaled as a pointer to
    ''' the first one; Count is the only length the DLL receives, so it must not exceed
    ''' CmdDataBuf.Length.
    ''' </summary>
    Declare Function MC07_LWDriveBuf Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal CmdDataBuf() As MC07_S_COMMAND_DATA, ByVal Count As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_BWDriveCommand Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pCmd As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BWDriveData1 Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BWDriveData2 Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' MC07_AllRStatus fills a 16-entry MC07_S_STATUS_BUF at once, while the numbered calls each
    ''' read one Short.
    ''' </summary>
    Declare Function MC07_AllRStatus Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef psStsBuf As MC07_S_STATUS_BUF, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BRStatus1 Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BRStatus2 Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BRStatus3 Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BRStatus4 Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BRStatus5 Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    ''' <summary>
    ''' StatusBuf is a bare ByVal Short array with no count, so it must be allocated before the
    ''' call; a Nothing array reaches the DLL as a null pointer.
    ''' </summary>
    Declare Function MC07_BRStatusBuf Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal StatusBuf() As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_LRDrive Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_IRDrive Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef psData As MC07_S_DATA, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BRDriveData1 Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BRDriveData2 Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' MC07_LWRDrive both sends pWriteData and receives pReadData in one call; MC07_BWRDrive takes
    ''' only a read-back Integer alongside Cmd.
    ''' </summary>
    Declare Function MC07_LWRDrive Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal Cmd As Short, ByRef pWriteData As Integer, ByRef pReadData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BWRDrive Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal Cmd As Short, ByRef pReadData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BRNopData Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' WaitTime is Short, as in MC07_UWaitMcmReady; MC07_BIsWait reports through a Short and
    ''' MC07_BBreakWait takes only the handle.
    ''' </summary>
    Declare Function MC07_BWaitDriveCommand Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal WaitTime As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BWaitComregNotFull Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal WaitTime As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BIsWait Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pWaitSts As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BBreakWait Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' ResolNo goes in by value on set and comes back through pResolNo on read, next to the
    ''' ten-Integer MC07_S_SPEED_RATE.
    ''' </summary>
    Declare Function MC07_SetSpeedRate Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal ResolNo As Short, ByRef psSpeedRate As MC07_S_SPEED_RATE, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_ReadSpeedRate Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pResolNo As Short, ByRef psSpeedRate As MC07_S_SPEED_RATE, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' These take two axis handles, hDevX then hDevY; both are Integer, so swapping them is not
    ''' caught by the compiler.
    ''' </summary>
    Declare Function MC07_McIncStrCp Lib "Mc07UsbC.dll" (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_McIncCirCp Lib "Mc07UsbC.dll" (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, ByVal Dir As Short, ByRef psCenterPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_IncStrCp Lib "Mc07UsbC.dll" (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_IncCirCp Lib "Mc07UsbC.dll" (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, ByVal Dir As Short, ByRef psCenterPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' These two take no handle, so they can be called without opening any device.
    ''' </summary>
    Declare Function MC07_GetCirShortPulse Lib "Mc07UsbC.dll" (ByVal Dir As Short, ByRef psCenterPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef pShortPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_GetCirCenterPosition Lib "Mc07UsbC.dll" (ByRef psPassPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef pDir As Short, ByRef psCenterPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_IncFromAbs Lib "Mc07UsbC.dll" (ByVal hDevX As Integer, ByVal hDevY As Integer, ByRef psAbsPosition As MC07_S_XY_POSITION, ByRef psIncPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_ReadOrgStatus Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Each origin setter writes one part of what MC07_ReadOrgParam returns; Spec and the delays go
    ''' as Short here but come back as Integer there.
    ''' </summary>
    Declare Function MC07_SetOrgSpec Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal Spec As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_SetOrgMarginPulse Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal MarginPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_SetOrgDelay Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal LimitDelay As Short, ByVal ScanDelay As Short, ByVal PulseDelay As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_SetOrgErrorPulse Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal CScanErrorPulse As Integer, ByVal PulseErrorPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_SetOrgOffsetPulse Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal OffsetPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_SetOrgPresetPulse Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal PresetPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_ReadOrgParam Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef psOrgParam As MC07_S_ORG_PARAM, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_ResetOrgFlag Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' OrgType is a Short like the MC07_ORG constants, whose values skip from 5 to 10.
    ''' </summary>
    Declare Function MC07_Org Lib "Mc07UsbC.dll" (ByVal hDev As Integer, ByVal OrgType As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Declared as a Sub, so there is no Boolean or psResult; the MC07_S_DATA it fills must be
    ''' initialized first so its four-Short array exists.
    ''' </summary>
    Declare Sub MC07_SetData Lib "Mc07UsbC.dll" (ByVal Data As Integer, ByRef psData As MC07_S_DATA)
    Declare Function MC07_GetData Lib "Mc07UsbC.dll" (ByRef psData As MC07_S_DATA) As Integer

    ''' <summary>
    ''' Ports get their own handle, opened by unit number and a Short IoPort and released with
    ''' MC07_BPortClose; every MC07_BPort and MC07_BSig call takes this hPort.
    ''' </summary>
    Declare Function MC07_BPortOpen Lib "Mc07UsbC.dll" (ByVal UnitNo As Short, ByVal IoPort As Short, ByRef phPort As Integer, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BPortClose Lib "Mc07UsbC.dll" (ByVal hPort As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Out, OrOut and AndOut pass one Short by reference, and MC07_BPortIn reads one back the same
    ''' way.
    ''' </summary>
    Declare Function MC07_BPortOut Lib "Mc07UsbC.dll" (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BPortOrOut Lib "Mc07UsbC.dll" (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BPortAndOut Lib "Mc07UsbC.dll" (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BPortIn Lib "Mc07UsbC.dll" (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Declare Function MC07_BSigActiveOut Lib "Mc07UsbC.dll" (ByVal hPort As Integer, ByVal SigNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BSigNotActiveOut Lib "Mc07UsbC.dll" (ByVal hPort As Integer, ByVal SigNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean
    Declare Function MC07_BSigIn Lib "Mc07UsbC.dll" (ByVal hPort As Integer, ByVal SigNo As Short, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' These four take no handle and no result structure; they convert between signed Short or
    ''' Integer and unsigned UShort or UInteger of the same width, since a 16-bit word with its top
    ''' bit set shows as negative in a Short.
    ''' </summary>
    Declare Function MC07_Unsigned16 Lib "Mc07UsbC.dll" (ByVal Data As Short) As UShort
    Declare Function MC07_Signed16 Lib "Mc07UsbC.dll" (ByVal Data As UShort) As Short
    Declare Function MC07_Unsigned32 Lib "Mc07UsbC.dll" (ByVal Data As Integer) As UInteger
    Declare Function MC07_Signed32 Lib "Mc07UsbC.dll" (ByVal Data As UInteger) As Integer

#End Region

End Module
