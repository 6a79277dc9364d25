' Declares the managed side of a native USB motion and I/O control library, AL2UsbC.dll: selection
' constants, structures laid out for marshaling, and Declare entry points. A caller opens a handle
' with MC07_UOpen for a whole unit, MC07_BOpen for one axis or MC07_BPortOpen for one port, passes
' that Integer handle to the matching U, B or port commands, and releases it with MC07_UClose,
' MC07_BClose or MC07_BPortClose. Most entry points return a Boolean and also fill an
' MC07_S_RESULT passed ByRef. Structures with fixed-length arrays must have Initialize called
' before they reach the DLL, because those arrays are marshaled inline at exactly their SizeConst
' length. Field order and types in every Structure fix the byte layout that the DLL reads and
' writes, so changing them changes the binary contract.
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' A Module holds only shared members, so every constant, structure and Declare here can be used
''' anywhere in the assembly without qualification. It keeps no handle or other state of its own:
''' the caller owns each handle and must pair every open with its close.
''' </summary>
Friend Module AL2UsbC

    '***************************************************************************
    '   AL2UsbC.vb : Visual Basic .NET ヘッダーファイル
    '
    '   概  要：AL2UsbC.dllは、Windowsアプリケーション上において、当社製USBイ
    '           ンターフェイスモジュールCPS-MC406-USB用制御ライブラリーです。
    '           CPS-MC406-USB及び制御対象のデバイスに対し直接コマンドを送出し
    '           動作を行います。
    ' 
    '   補  足：このファイルは、Microsoft Visual Studio .NET 及び Microsoft 
    '           Visual Basic .NET 上からのご利用での使用を前提としています。
    '***************************************************************************

    '*************************************************************************
    '   Constant
    '*************************************************************************
    '   USBポート番号
    Public Const MC07_AL2USB_USB_0 As Short = &H5000         ' USB0ポート番号
    ''' <summary>
    ''' The four port values are 0x5000 plus the port index, for example USB_2 = 0x5000 + 2 =
    ''' 0x5002. Only bits 0–1 differ between them.
    ''' </summary>
    Public Const MC07_AL2USB_USB_1 As Short = &H5001         ' USB1ポート番号
    Public Const MC07_AL2USB_USB_2 As Short = &H5002         ' USB2ポート番号
    Public Const MC07_AL2USB_USB_3 As Short = &H5003         ' USB3ポート番号

    '   通信設定
    Public Const MC07_COMM_RATE_2 As Short = &H0            ' 通信レート=2Mbps
    ''' <summary>
    ''' These are codes 0–3, not rates in Mbps. To select 10 Mbps you pass MC07_COMM_RATE_10, which
    ''' is 2; passing the number 10 falls outside every listed code.
    ''' </summary>
    Public Const MC07_COMM_RATE_5 As Short = &H1            ' 通信レート=5Mbps
    Public Const MC07_COMM_RATE_10 As Short = &H2           ' 通信レート=10Mbps
    Public Const MC07_COMM_RATE_20 As Short = &H3           ' 通信レート=20Mbps

    '   スレーブアドレス
    Public Const MC07_SLAVE_1 As Short = &H10                ' スレーブアドレス＝1
    ''' <summary>
    ''' Each slave constant keeps its number in bits 4–7 with the low nibble zero: slave n = n * 16,
    ''' so SLAVE_A = 10 * 16 = 0xA0. These bits do not overlap the sub-unit bits 8–11 or the bits
    ''' the USB port constants use.
    ''' </summary>
    Public Const MC07_SLAVE_2 As Short = &H20                ' スレーブアドレス＝2
    Public Const MC07_SLAVE_3 As Short = &H30                ' スレーブアドレス＝3
    Public Const MC07_SLAVE_4 As Short = &H40                ' スレーブアドレス＝4
    Public Const MC07_SLAVE_5 As Short = &H50                ' スレーブアドレス＝5
    Public Const MC07_SLAVE_6 As Short = &H60                ' スレーブアドレス＝6
    Public Const MC07_SLAVE_7 As Short = &H70                ' スレーブアドレス＝7
    Public Const MC07_SLAVE_8 As Short = &H80                ' スレーブアドレス＝8
    Public Const MC07_SLAVE_9 As Short = &H90                ' スレーブアドレス＝9
    Public Const MC07_SLAVE_A As Short = &HA0               ' スレーブアドレス＝A
    Public Const MC07_SLAVE_B As Short = &HB0               ' スレーブアドレス＝B
    Public Const MC07_SLAVE_C As Short = &HC0               ' スレーブアドレス＝C
    Public Const MC07_SLAVE_D As Short = &HD0               ' スレーブアドレス＝D
    Public Const MC07_SLAVE_E As Short = &HE0               ' スレーブアドレス＝E
    Public Const MC07_SLAVE_F As Short = &HF0               ' スレーブアドレス＝F
    '   サブユニットアドレス
    Public Const MC07_SUB_UNIT_0 As Short = &H800           ' ユニットアドレス＝0
    ''' <summary>
    ''' Sub-unit n is 0x800 + n * 0x100, so SUB_UNIT_2 = 0x800 + 0x200 = 0xA00. Bit 11 is set in all
    ''' four values and bits 8–9 carry the unit number.
    ''' </summary>
    Public Const MC07_SUB_UNIT_1 As Short = &H900           ' ユニットアドレス＝1
    Public Const MC07_SUB_UNIT_2 As Short = &HA00           ' ユニットアドレス＝2
    Public Const MC07_SUB_UNIT_3 As Short = &HB00           ' ユニットアドレス＝3
    '   軸番号
    Public Const MC07_X As Short = 0                        ' X軸
    ''' <summary>
    ''' These are single-axis indices 0–5, passed where a Short Axis is expected, as in MC07_BOpen
    ''' or MC07_UWriteMcmRam. The matching selection mask further down is 1 shifted left by the
    ''' index: MC07_Z = 2 gives MC07_SEL_Z = 1 &lt;&lt; 2 = 4.
    ''' </summary>
    Public Const MC07_Y As Short = 1                        ' Y軸
    Public Const MC07_Z As Short = 2                        ' Z軸
    Public Const MC07_A As Short = 3                        ' A軸
    Public Const MC07_B As Short = 4                        ' B軸
    Public Const MC07_C As Short = 5                        ' C軸

    '   拡張ユニット通信設定
    Public Const MC07_EX_UNIT_COMM_RATE_5 As Short = 2      ' 通信レート=5Mbps
    ''' <summary>
    ''' The expansion-unit settings for MC07_UWExUnitCommMode and MC07_UWExUnitCommControl use their
    ''' own code set. Here 5 Mbps is 2, whereas MC07_COMM_RATE_5 above is 1, so constants from the
    ''' two groups must not be swapped.
    ''' </summary>
    Public Const MC07_EX_UNIT_COMM_16BIT As Short = 0       ' シリアルデータのピット数=16bit
    Public Const MC07_EX_UNIT_COMM_32BIT As Short = 1       ' シリアルデータのピット数=32bit
    Public Const MC07_EX_UNIT_COMM_START As Short = 0       ' 通信有線/無線通信制御
    Public Const MC07_EX_UNIT_COMM_STOP As Short = 1        ' 通信有線/無線通信制御
    Public Const MC07_EX_UNIT_COMM_DISC_LATCH_CLR As Short = 2  ' 通信有線/無線通信制御

    ''' <summary>
    ''' The GEX codes for the MC07_UWGEx* calls share 0/1/2 with the EX start, stop and latch-clear
    ''' codes. They add 10 Mbps = 3 and a 64-bit width = 2, which follows the EX widths 16-bit = 0
    ''' and 32-bit = 1.
    ''' </summary>
    Public Const MC07_GEX_UNIT_COMM_RATE_10 As Short = 3    ' 通信レート=10Mbps
    Public Const MC07_GEX_UNIT_COMM_64BIT As Short = 2      ' シリアルデータのピット数=64bit
    Public Const MC07_GEX_UNIT_COMM_START As Short = 0      ' 通信有線/無線通信制御
    Public Const MC07_GEX_UNIT_COMM_STOP As Short = 1       ' 通信有線/無線通信制御
    Public Const MC07_GEX_UNIT_COMM_DISC_LATCH_CLR As Short = 2 ' 通信有線/無線通信制御

    '   ステータス番号
    Public Const MC07_STATUS1 As Short = 0                  ' ステータス1読み込み
    ''' <summary>
    ''' The status numbers are zero-based and run one below the digit in their names: STATUS1 = 0 up
    ''' to STATUS5 = 4. The origin-detection status follows them at 5.
    ''' </summary>
    Public Const MC07_STATUS2 As Short = 1                  ' ステータス2読み込み
    Public Const MC07_STATUS3 As Short = 2                  ' ステータス3読み込み
    Public Const MC07_STATUS4 As Short = 3                  ' ステータス4読み込み
    Public Const MC07_STATUS5 As Short = 4                  ' ステータス5読み込み
    Public Const MC07_ORG_STATUS As Short = 5               ' 原点検出状態の読み込み

    '   I/OポートアドレスをシンボルNO.で再定義
    Public Const MC07_GP_IN As Short = 0                    ' GP_IN
    ''' <summary>
    ''' These are single port numbers held as Short, unlike the Integer bit masks MC07_SEL_*. The
    ''' on-board ports use 0–11. The trailing comments on MC07_S_IN_PORT and MC07_S_OUT_PORT fields
    ''' refer back to these names.
    ''' </summary>
    Public Const MC07_GP_OUT As Short = 1                   ' GP_OUT
    Public Const MC07_EXP0_IN As Short = 2                  ' EXP0_IN
    Public Const MC07_EXP1_IN As Short = 3                  ' EXP1_IN
    Public Const MC07_EXP0_OUT As Short = 4                 ' EXP0_OUT
    Public Const MC07_EXP1_OUT As Short = 5                 ' EXP1_OUT
    Public Const MC07_CTLP0_IN As Short = 6                 ' CTLP0_IN
    Public Const MC07_CTLP0_OUT As Short = 7                ' CTLP0_OUT
    Public Const MC07_GP0_IN As Short = 8                   ' GP0_IN
    Public Const MC07_GP1_IN As Short = 9                   ' GP1_IN
    Public Const MC07_GP0_OUT As Short = 10                 ' GP0_OUT
    Public Const MC07_GP1_OUT As Short = 11                 ' GP1_OUT
    ''' <summary>
    ''' The GEXP numbers sit apart from 0–11: inputs are 32–35 and outputs 40–43, so GEXPn_OUT =
    ''' GEXPn_IN + 8 (GEXP2: 34 + 8 = 42).
    ''' </summary>
    Public Const MC07_GEXP0_IN As Short = 32                ' GEXP0_IN
    Public Const MC07_GEXP1_IN As Short = 33                ' GEXP1_IN
    Public Const MC07_GEXP2_IN As Short = 34                ' GEXP2_IN
    Public Const MC07_GEXP3_IN As Short = 35                ' GEXP3_IN
    Public Const MC07_GEXP0_OUT As Short = 40               ' GEXP0_OUT
    Public Const MC07_GEXP1_OUT As Short = 41               ' GEXP1_OUT
    Public Const MC07_GEXP2_OUT As Short = 42               ' GEXP2_OUT
    Public Const MC07_GEXP3_OUT As Short = 43               ' GEXP3_OUT

    '   ＩＮ信号の原点立ち上がり時検出　仕様選択
    Public Const MC07_ORG0 As Short = &H0                   ' ORG0（一段減速停止）
    ''' <summary>
    ''' The origin-return spec values are 0–5 and 0xA–0xC (10–12). No constant is defined for 6–9.
    ''' </summary>
    Public Const MC07_ORG1 As Short = &H1                   ' ORG2（シグナル原点）
    Public Const MC07_ORG2 As Short = &H2                   ' ORG1（再原点復帰）
    Public Const MC07_ORG3 As Short = &H3                   ' インデックス原点復帰
    Public Const MC07_ORG4 As Short = &H4                   ' ORG4（突き当て原点復帰）
    Public Const MC07_ORG5 As Short = &H5                   ' 原点なし原点復帰
    Public Const MC07_ORG10 As Short = &HA                  ' ORG0（高速減速停止）
    Public Const MC07_ORG11 As Short = &HB                  ' ORG0（一段減速停止）
    Public Const MC07_ORG12 As Short = &HC                  ' ORG0（就労減速停止）

    '   原点検出方向
    Public Const MC07_CCW As Short = 0                      ' 反時計回り方向（原点検出）
    ''' <summary>
    ''' The two directions are plain 0/1 Short values, not bit masks.
    ''' </summary>
    Public Const MC07_CW As Short = 1                       ' 時計回り方向（原点検出）

    '   軸選択
    Public Const MC07_SEL_X As Integer = &H1                ' X軸選択
    ''' <summary>
    ''' Axis n owns bit n of the selection mask. Multi-axis constants are Or-combinations of single
    ''' bits, for example X_Z_A = 1 Or 4 Or 8 = 0xD. Any combination not listed can be built the
    ''' same way.
    ''' </summary>
    Public Const MC07_SEL_Y As Integer = &H2                ' Y軸選択
    Public Const MC07_SEL_Z As Integer = &H4                ' Z軸選択
    Public Const MC07_SEL_A As Integer = &H8                ' A軸選択
    Public Const MC07_SEL_B As Integer = &H10               ' B軸選択
    Public Const MC07_SEL_C As Integer = &H20               ' C軸選択
    ''' <summary>
    ''' Every pair and triple listed covers only X, Y, Z and A, so their values stay within 0x1–0xF.
    ''' </summary>
    Public Const MC07_SEL_X_Y As Integer = &H3              ' X軸,Y軸選択
    Public Const MC07_SEL_X_Z As Integer = &H5              ' X軸,Z軸選択
    Public Const MC07_SEL_X_A As Integer = &H9              ' X軸,A軸選択
    Public Const MC07_SEL_Y_Z As Integer = &H6              ' Y軸,Z軸選択
    Public Const MC07_SEL_Y_A As Integer = &HA              ' Y軸,A軸選択
    Public Const MC07_SEL_Z_A As Integer = &HC              ' Z軸,A軸選択
    Public Const MC07_SEL_X_Y_Z As Integer = &H7            ' X軸,Y軸,Z軸選択
    Public Const MC07_SEL_X_Y_A As Integer = &HB            ' X軸,Y軸,A軸選択
    Public Const MC07_SEL_X_Z_A As Integer = &HD            ' X軸,Z軸,A軸選択
    Public Const MC07_SEL_Y_Z_A As Integer = &HE            ' Y軸,Z軸,A軸選択
    Public Const MC07_SEL_X_Y_Z_A As Integer = &HF          ' X軸,Y軸,Z軸,A軸選択
    ''' <summary>
    ''' All six axes give 1 + 2 + 4 + 8 + 16 + 32 = 63 = 0x3F. MC07_S_UNIT_STATUS and
    ''' MC07_S_UNIT_COMMAND have fields only for X–A, so only MC07_S_UNIT_STATUS_6 has places for
    ''' the B and C bits.
    ''' </summary>
    Public Const MC07_SEL_X_Y_Z_A_B_C As Integer = &H3F     ' X軸,Y軸,Z軸,A軸,B軸,C軸全軸選択

    '   Ioポート選択
    Public Const MC07_SEL_GP_OUT As Integer = &H1           ' GP_OUTポート選択
    ''' <summary>
    ''' The output masks occupy the low 16 bits: GP_OUT is bit 0, CTLP0_OUT bit 1, EXP0_OUT bit 2,
    ''' EXP1_OUT bit 3, GP0_OUT bit 4 and GP1_OUT bit 5. The paired constants are Or-sums, so
    ''' EXP0_EXP1 = 4 Or 8 = 0xC.
    ''' </summary>
    Public Const MC07_SEL_EXP0_OUT As Integer = &H4         ' EXP0_OUTポート選択
    Public Const MC07_SEL_EXP1_OUT As Integer = &H8         ' EXP1_OUTポート選択
    Public Const MC07_SEL_CTLP0_OUT As Integer = &H2        ' CTLP0_OUTポート選択
    Public Const MC07_SEL_GP0_OUT As Integer = &H10         ' GP0_OUTポート選択
    Public Const MC07_SEL_GP1_OUT As Integer = &H20         ' GP1_OUTポート選択
    Public Const MC07_SEL_EXP0_EXP1_OUT As Integer = &HC    ' EXP0_OUT,EXP1_OUTポート選択
    Public Const MC07_SEL_GP0_GP1_OUT As Integer = &H30     ' GP0_OUT,GP1_OUTポート選択

    ''' <summary>
    ''' The GEXP output masks reuse the values 1, 2, 4 and 8 that GP_OUT, CTLP0_OUT, EXP0_OUT and
    ''' EXP1_OUT also use. A mask value alone therefore does not show which of the two sets it was
    ''' built from.
    ''' </summary>
    Public Const MC07_SEL_GEXP0_OUT As Integer = &H1        ' GEXP0_OUTポート選択
    Public Const MC07_SEL_GEXP1_OUT As Integer = &H2        ' GEXP1_OUTポート選択
    Public Const MC07_SEL_GEXP2_OUT As Integer = &H4        ' GEXP2_OUTポート選択
    Public Const MC07_SEL_GEXP3_OUT As Integer = &H8        ' GEXP3_OUTポート選択
    Public Const MC07_SEL_GEXP0_GEXP1_OUT As Integer = &H3  ' GEXP0_OUT,GEXP1_OUTポート選択
    Public Const MC07_SEL_GEXP2_GEXP3_OUT As Integer = &HC  ' GEXP2_OUT,GEXP3_OUTポート選択
    ''' <summary>
    ''' The GEXU output masks are 0x100 shifted left by the unit number, bits 8–11, so GEXU2 = 0x100
    ''' &lt;&lt; 2 = 0x400. The four units match the four GExu*out arrays in the port structures.
    ''' </summary>
    Public Const MC07_SEL_GEXU0_OUT As Integer = &H100      ' GEXU0_OUTポート選択
    Public Const MC07_SEL_GEXU1_OUT As Integer = &H200      ' GEXU1_OUTポート選択
    Public Const MC07_SEL_GEXU2_OUT As Integer = &H400      ' GEXU2_OUTポート選択
    Public Const MC07_SEL_GEXU3_OUT As Integer = &H800      ' GEXU3_OUTポート選択

    ''' <summary>
    ''' Each input mask equals its output counterpart shifted left by 16, so GP_OUT 0x1 becomes
    ''' GP_IN 0x10000 and EXP1_OUT 0x8 becomes EXP1_IN 0x80000. One Integer IoPortSel can therefore
    ''' carry outputs in its low half and inputs in its high half.
    ''' </summary>
    Public Const MC07_SEL_GP_IN As Integer = &H10000        ' GP_INポート選択
    Public Const MC07_SEL_EXP0_IN As Integer = &H40000      ' EXP0_INポート選択
    Public Const MC07_SEL_EXP1_IN As Integer = &H80000      ' EXP1_INポート選択
    Public Const MC07_SEL_CTLP0_IN As Integer = &H20000     ' CTLP0_INポート選択
    Public Const MC07_SEL_GP0_IN As Integer = &H100000      ' GP0_INポート選択
    Public Const MC07_SEL_GP1_IN As Integer = &H200000      ' GP1_INポート選択
    Public Const MC07_SEL_EXP0_EXP1_IN As Integer = &HC0000 ' EXP0_IN,EXP1_INポート選択
    Public Const MC07_SEL_GP0_GP1_IN As Integer = &H300000  ' GP0_IN,GP1_INポート選択

    ''' <summary>
    ''' The GEXP input masks follow the same rule of shifting left by 16 and carry the same overlap
    ''' as their outputs: GEXP0_IN equals GP_IN at 0x10000.
    ''' </summary>
    Public Const MC07_SEL_GEXP0_IN As Integer = &H10000     ' GEXP0_INポート選択
    Public Const MC07_SEL_GEXP1_IN As Integer = &H20000     ' GEXP1_INポート選択
    Public Const MC07_SEL_GEXP2_IN As Integer = &H40000     ' GEXP2_INポート選択
    Public Const MC07_SEL_GEXP3_IN As Integer = &H80000     ' GEXP3_INポート選択
    Public Const MC07_SEL_GEXP0_GEXP1_IN As Integer = &H30000  ' GEXP0_IN,GEXP1_INポート選択
    Public Const MC07_SEL_GEXP2_GEXP3_IN As Integer = &HC0000  ' GEXP2_IN,GEXP3_INポート選択
    ''' <summary>
    ''' The GEXU input masks are the GEXU output masks shifted left by 16, bits 24–27, so GEXU0_IN =
    ''' 0x100 &lt;&lt; 16 = 0x1000000.
    ''' </summary>
    Public Const MC07_SEL_GEXU0_IN As Integer = &H1000000   ' GEXU0_INポート選択
    Public Const MC07_SEL_GEXU1_IN As Integer = &H2000000   ' GEXU1_INポート選択
    Public Const MC07_SEL_GEXU2_IN As Integer = &H4000000   ' GEXU2_INポート選択
    Public Const MC07_SEL_GEXU3_IN As Integer = &H8000000   ' GEXU3_INポート選択

    '*************************************************************************
    '   Structure
    '*************************************************************************
    ' マクロ：MC07_S_RESULT 結果格納構造体
    Public Structure MC07_S_RESULT
        ''' <summary>
        ''' A default value of this structure holds Nothing in the array. Initialize gives it
        ''' exactly the four elements that SizeConst declares, because an embedded ByValArray whose
        ''' length differs from SizeConst cannot be marshaled. The whole structure is 8 bytes
        ''' inline.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public MC07_Result() As Short
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' ReDim with upper bound 3 creates indices 0–3, which is four elements. Without
            ' Preserve it replaces any existing array with zeros, so re-initializing after a call
            ' discards the previous result codes.
            ReDim MC07_Result(3)
        End Sub

    End Structure

    ' マクロ：MC07_S_DATA 結果格納構造体
    Public Structure MC07_S_DATA
        ''' <summary>
        ''' This structure has the same four-Short, 8-byte layout as MC07_S_RESULT. MC07_IWDrive,
        ''' MC07_IWData and MC07_IRDrive exchange it, and MC07_SetData and MC07_GetData convert
        ''' between it and a single Integer.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public MC07_Data() As Short
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' Four elements, matching SizeConst:=4; call this before MC07_SetData or any Declare
            ' receives the structure.
            ReDim MC07_Data(3)
        End Sub

    End Structure

    ' スレーブ情報構造体
    Public Structure MC07_S_SLAVE_INFO
        ''' <summary>
        ''' The two arrays are laid out back to back inline: 15 Shorts (30 bytes), then 60 Shorts
        ''' (120 bytes), giving the 150-byte block that MC07_ReadSlaveInfo fills.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=15)> Public SlaveType() As Short
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=60)> Public GExuType() As Short
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' Upper bounds 14 and 59 give lengths 15 and 60, the two SizeConst values. If either
            ' length differs, the structure cannot be marshaled.
            ReDim SlaveType(14)
            ReDim GExuType(59)
        End Sub

    End Structure

    ' 軸ごとのステータスデータ構造体
    Public Structure MC07_S_STATUS_DATA
        ''' <summary>
        ''' Under sequential layout the Short is followed by 2 bytes of padding, so the Integer
        ''' starts at offset 4 and the record takes 8 bytes. Reordering or retyping these fields
        ''' shifts every later offset that the DLL reads.
        ''' </summary>
        Public Status1 As Short                              'ステータス1
        Public Data As Integer                               '現在座標、現在速度、Editカウンタ
    End Structure

    ' 3軸分のステータスデータ構造体
    Public Structure MC07_S_UNIT_STATUS
        ''' <summary>
        ''' Four 8-byte axis records come first (32 bytes), in X, Y, Z, A order, which matches mask
        ''' bits 0–3. They are followed inline by the 92-byte input-port block, 124 bytes in total.
        ''' </summary>
        Public X As MC07_S_STATUS_DATA        'X軸
        Public Y As MC07_S_STATUS_DATA        'Y軸
        Public Z As MC07_S_STATUS_DATA        'Z軸
        Public A As MC07_S_STATUS_DATA        'A軸
        ''' <summary>
        ''' InPort is the only member that contains arrays. The axis records are plain value fields,
        ''' which is why Initialize touches nothing else.
        ''' </summary>
        Public InPort As MC07_S_IN_PORT       '入力Ioポート
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' Without this call the ten arrays inside InPort have no length, and MC07_URStatus1Io
            ' or MC07_URStatus1PcntIo cannot marshal the structure.
            InPort.Initialize()
        End Sub

    End Structure

    ' 6軸分のステータスデータ構造体
    Public Structure MC07_S_UNIT_STATUS_6
        ''' <summary>
        ''' This six-axis form is used only by the _6 status functions. B and C take axis bits 4 and
        ''' 5 (0x10 and 0x20), giving 48 bytes of axis records followed by the 92-byte port block.
        ''' </summary>
        Public X As MC07_S_STATUS_DATA        'X軸
        Public Y As MC07_S_STATUS_DATA        'Y軸
        Public Z As MC07_S_STATUS_DATA        'Z軸
        Public A As MC07_S_STATUS_DATA        'A軸
        Public B As MC07_S_STATUS_DATA        'B軸
        Public C As MC07_S_STATUS_DATA        'C軸
        Public InPort As MC07_S_IN_PORT       '入力Ioポート
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' As in the four-axis form, only the embedded port structure needs its arrays created.
            InPort.Initialize()
        End Sub

    End Structure

    ' 軸ごとのコマンドデータ構造体
    Public Structure MC07_S_COMMAND_DATA
        ''' <summary>
        ''' The field layout is Short, 2 bytes of padding, then Integer, 8 bytes in all. The same
        ''' type serves as a per-axis slot in MC07_S_UNIT_COMMAND, as the single record of
        ''' MC07_UWriteMcmRam and MC07_UReadMcmRam, and as the element type of the MC07_LWDriveBuf
        ''' array.
        ''' </summary>
        Public Command As Short
        Public Data As Integer
    End Structure

    ' 3軸分のコマンドデータ構造体
    Public Structure MC07_S_UNIT_COMMAND
        ''' <summary>
        ''' The structure holds four axis records, X to A (32 bytes), then an output-port block (52
        ''' bytes), 84 bytes in all. It has no fields for the B and C bits of MC07_SEL_X_Y_Z_A_B_C.
        ''' </summary>
        Public X As MC07_S_COMMAND_DATA        'X軸
        Public Y As MC07_S_COMMAND_DATA        'Y軸
        Public Z As MC07_S_COMMAND_DATA        'Z軸
        Public A As MC07_S_COMMAND_DATA        'A軸
        ''' <summary>
        ''' OutPort embeds five fixed arrays, so the whole command structure needs Initialize before
        ''' MC07_UWDriveIo or MC07_UWRDrive.
        ''' </summary>
        Public OutPort As MC07_S_OUT_PORT      '出力Ioポート
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' Delegates to MC07_S_OUT_PORT.Initialize; the axis command records need no setup.
            OutPort.Initialize()
        End Sub

    End Structure

    ' コマンドバッファ構造体
    Public Structure MC07_S_COMMAND_BUF
        ''' <summary>
        ''' MC07_BufWDrive receives this buffer together with MC07_S_DATA_BUF and a Count. All 16
        ''' slots are marshaled whatever Count holds.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=16)> Public Command() As Short
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' Upper bound 15 gives 16 elements, matching SizeConst:=16.
            ReDim Command(15)
        End Sub

    End Structure

    ' データバッファ構造体
    Public Structure MC07_S_DATA_BUF
        ''' <summary>
        ''' Sixteen Integers (64 bytes) run in parallel with the 16 Shorts of MC07_S_COMMAND_BUF,
        ''' entry for entry by index.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=16)> Public Data() As Integer
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' Upper bound 15 gives 16 Integers.
            ReDim Data(15)
        End Sub

    End Structure

    ' ステータスバッファ構造体
    Public Structure MC07_S_STATUS_BUF
        ''' <summary>
        ''' MC07_AllRStatus fills these 16 Shorts (32 bytes); an uninitialized array cannot be
        ''' marshaled.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=16)> Public Status() As Short
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' Upper bound 15 gives 16 Shorts.
            ReDim Status(15)
        End Sub

    End Structure

    ''' <summary>
    ''' Two Integers, 8 bytes, no padding and no arrays, so no Initialize is needed. The
    ''' interpolation and circle helpers use it both as input (target, centre, pass point) and as
    ''' output (centre, incremental position).
    ''' </summary>
    Public Structure MC07_S_XY_POSITION
        Public X As Integer ' X成分
        Public Y As Integer ' Y成分
    End Structure

    ''' <summary>
    ''' Ten Integers form a 40-byte block that MC07_SetSpeedRate sends and MC07_ReadSpeedRate fills,
    ''' each alongside a separate ResolNo. It contains no arrays, so a default value can be passed
    ''' as it is.
    ''' </summary>
    Public Structure MC07_S_SPEED_RATE
        Public FSpd As Integer
        Public HighSpeed As Integer
        Public LowSpeed As Integer
        Public EndLowSpeed As Integer
        Public SUArea As Integer
        Public SDArea As Integer
        Public SUH As Integer
        Public SDH As Integer
        Public URateNo As Integer
        Public DRateNo As Integer
    End Structure

    ' 軸ごとの原点パラメータデータ構造体
    Public Structure MC07_S_ORG_PARAM
        ''' <summary>
        ''' MC07_ReadOrgParam fills these nine Integers. Each field also has its own setter:
        ''' MC07_SetOrgSpec, MC07_SetOrgMarginPulse, MC07_SetOrgDelay for the three delays,
        ''' MC07_SetOrgErrorPulse for the two error pulses, MC07_SetOrgOffsetPulse and
        ''' MC07_SetOrgPresetPulse.
        ''' </summary>
        Public Spec As Integer                  ' 原点復帰方式の指定
        Public MarginPulse As Integer           ' インデックス原点復帰時余裕移動量
        ''' <summary>
        ''' The three delays are read back as Integer, but MC07_SetOrgDelay takes them as Short. A
        ''' value above 32767 read here cannot be passed back without a narrowing conversion, which
        ''' overflows.
        ''' </summary>
        Public LimitDelay As Integer            ' プラス方向ソフトリミット、マイナス方向ソフトリミット停止後速度立ち上げ待ち時間
        Public ScanDelay As Integer             ' ORG検出時の停止後速度立ち上げ待ち時間
        Public PulseDelay As Integer            ' EZ検出時の停止後速度立ち上げ待ち時間
        Public CScanErrorPulse As Integer       ' ORG検出後の余裕移動量
        Public PulseErrorPulse As Integer       ' EZ検出後の余裕移動量
        Public OffsetPulse As Integer           ' プリセット座標よりのオフセットパルス量
        Public PresetPulse As Integer           ' 原点検出終了時のプリセット座標パルス量
    End Structure

    ' 軸ごとのMCMステータスデータ構造体
    Public Structure MC07_S_AXIS_MCM_STATUS
        ''' <summary>
        ''' Short, Short, Integer packs to 8 bytes with no padding, because the two Shorts already
        ''' align the Integer to offset 4.
        ''' </summary>
        Public Status As Short                   ' MCMステータス
        Public NopData As Short                  ' NopData
        Public Data As Integer                    ' 読み込み値
    End Structure

    ' ３軸分のMCMステータスデータ構造体
    Public Structure MC07_S_UNIT_MCM_STATUS
        ''' <summary>
        ''' The layout is two Shorts (4 bytes), four 8-byte axis records (32 bytes) and four port
        ''' Shorts (8 bytes), 44 bytes in all, filled by MC07_UReadMcmStatus. It has no arrays, so
        ''' nothing needs initializing.
        ''' </summary>
        Public McmStatus1 As Short            ' MCMステータス１
        Public McmStatus2 As Short            ' MCMステータス2
        Public X As MC07_S_AXIS_MCM_STATUS    ' X軸MCMステータス
        Public Y As MC07_S_AXIS_MCM_STATUS    ' Y軸MCMステータス
        Public Z As MC07_S_AXIS_MCM_STATUS    ' Z軸MCMステータス
        Public A As MC07_S_AXIS_MCM_STATUS    ' A軸MCMステータス
        ''' <summary>
        ''' These port fields are plain Shorts. Unlike MC07_S_IN_PORT, this structure carries no
        ''' expansion-unit arrays.
        ''' </summary>
        Public Gpin As Short                  ' GP_INポート
        Public Ctlp0in As Short               ' CTLP0_INポート
        Public Exp0in As Short                ' EXP0_INポート
        Public Exp1in As Short                ' EXP1_INポート
    End Structure

    ' 軸ごとのMCMステータスシートデータ構造体
    Public Structure MC07_S_AXIS_MCM_SPEC
        ''' <summary>
        ''' A single Short makes each per-axis record 2 bytes and the four-axis MC07_S_UNIT_MCM_SPEC
        ''' 8 bytes. MC07_USetMcmSpec0 and MC07_UGetMcmSpec0 bypass this structure and take one
        ''' unit-wide Short instead.
        ''' </summary>
        Public Spec As Short                     ' 基本速度の指定
    End Structure

    ' ３軸分のMCMステータスシートデータ構造体
    Public Structure MC07_S_UNIT_MCM_SPEC
        ''' <summary>
        ''' MC07_USetMcmSpec1 through MC07_USetMcmSpec5 send this structure, and the matching Get
        ''' functions fill it, each paired with an AxisSel mask.
        ''' </summary>
        Public X As MC07_S_AXIS_MCM_SPEC      ' X軸MCMステータスシート
        Public Y As MC07_S_AXIS_MCM_SPEC      ' Y軸MCMステータスシート
        Public Z As MC07_S_AXIS_MCM_SPEC      ' Z軸MCMステータスシート
        Public A As MC07_S_AXIS_MCM_SPEC      ' A軸MCMステータスシート
    End Structure


    ' 軸ごとのMCMコントロールシートデータ構造体
    Public Structure MC07_S_AXIS_MCM_START_DATA
        ''' <summary>
        ''' One Integer per axis; four of them form the 16-byte start block that MC07_UStartMcm
        ''' receives.
        ''' </summary>
        Public Address As Integer                ' アドレス
    End Structure

    ' ３軸分のMCMコントロールシートデータ構造体
    Public Structure MC07_S_UNIT_MCM_START_DATA
        Public X As MC07_S_AXIS_MCM_START_DATA      ' 軸1分のコントロールシート
        Public Y As MC07_S_AXIS_MCM_START_DATA      ' 軸2分のコントロールシート
        Public Z As MC07_S_AXIS_MCM_START_DATA      ' 軸3分のコントロールシート
        Public A As MC07_S_AXIS_MCM_START_DATA      ' 軸3分のコントロールシート
    End Structure

    ' 軸ごとのMCM情報構造体
    Public Structure MC07_S_AXIS_MCM_INFO
        ''' <summary>
        ''' One Integer per axis; MC07_UReadMcmInfo fills four of them after SheetNo.
        ''' </summary>
        Public Address As Integer
    End Structure

    ' ３軸分のMCM情報構造体
    Public Structure MC07_S_UNIT_MCM_INFO
        ''' <summary>
        ''' SheetNo is a Short followed by Integer records, so 2 bytes of padding put X at offset 4.
        ''' The structure is 2 + 2 + 16 = 20 bytes.
        ''' </summary>
        Public SheetNo As Short
        Public X As MC07_S_AXIS_MCM_INFO
        Public Y As MC07_S_AXIS_MCM_INFO
        Public Z As MC07_S_AXIS_MCM_INFO
        Public A As MC07_S_AXIS_MCM_INFO
    End Structure

    ' 軸ごとのMCM用エラーステータス構造体
    Public Structure MC07_S_AXIS_MCM_ERROR_STATUS
        ''' <summary>
        ''' Four Shorts make each axis record 8 bytes with no padding, and the four-axis
        ''' MC07_S_UNIT_MCM_ERROR_STATUS 32 bytes, filled by MC07_UReadMcmErrorStatus.
        ''' </summary>
        Public ErrorCode As Short                  ' エラーコード
        Public MccErrorStatus As Short             ' MCMエラーステータスの読み込み
        Public MccErrorStatusMask As Short         ' MCMエラーステータスのマスク値読み込み
        Public OriginErrorStatus As Short          ' OriginErrorStatusの読み込み
    End Structure

    ' 3軸分のMCM用エラーステータス構造体
    Public Structure MC07_S_UNIT_MCM_ERROR_STATUS
        Public X As MC07_S_AXIS_MCM_ERROR_STATUS   ' X軸MCMエラーステータス
        Public Y As MC07_S_AXIS_MCM_ERROR_STATUS   ' Y軸MCMエラーステータス
        Public Z As MC07_S_AXIS_MCM_ERROR_STATUS   ' Z軸MCMエラーステータス
        Public A As MC07_S_AXIS_MCM_ERROR_STATUS   ' A軸MCMエラーステータス
    End Structure

    ' Ioポート構造体
    Public Structure MC07_S_IN_PORT
        ' 入力Ioポート
        Public Gpin As Short                    ' GP_INポート　MC07_GP_IN
        ''' <summary>
        ''' The layout is six on-board Shorts (12 bytes) followed by ten inline four-Short arrays
        ''' (80 bytes), 92 bytes in all. The same block is embedded in both unit status structures.
        ''' </summary>
        Public Gp0in As Short                   ' GP0_INポート MC07_GP0_IN
        Public Gp1in As Short                   ' GP1_INポート　MC07_GP1_IN
        Public Exp0in As Short                  ' EXP0_INポート MC07_EXP0_IN
        Public Exp1in As Short                  ' EXP1_INポート MC07_EXP1_IN
        Public Ctlp0in As Short                 ' CTLP0_INポート MC07_CTLP0_IN
        ''' <summary>
        ''' The GExu0in to GExu3in arrays line up with the input masks MC07_SEL_GEXU0_IN to
        ''' MC07_SEL_GEXU3_IN, bits 24–27 of IoPortSel.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu0in() As Short ' 拡張ユニット0入力1/0[i]ポートb0-b3
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu1in() As Short ' 拡張ユニット1入力1/0[i]ポートb0-b3
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu2in() As Short ' 拡張ユニット2入力1/0[i]ポートb0-b3
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu3in() As Short ' 拡張ユニット3入力1/0[i]ポートb0-b3
        ' 出力Ioポート
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu0out() As Short ' 拡張ユニット0出力1/0[i]ポートb0-b3
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu1out() As Short ' 拡張ユニット1出力1/0[i]ポートb0-b3
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu2out() As Short ' 拡張ユニット2出力1/0[i]ポートb0-b3
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu3out() As Short ' 拡張ユニット3出力1/0[i]ポートb0-b3
        ' 拡張入力Ioポート
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExpin() As Short   ' 拡張ポート入力1/0[i]ポートb0-b3
        ' 拡張出力Ioポート
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExpout() As Short  ' 拡張ユニット出力1/0[i]ポート
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' Every one of the ten arrays must be created at length 4 before marshaling; a single
            ' missing ReDim is enough to make the whole structure fail. A new array field added to
            ' the structure needs its own line here.
            ReDim GExu0in(3)
            ReDim GExu1in(3)
            ReDim GExu2in(3)
            ReDim GExu3in(3)
            ReDim GExu0out(3)
            ReDim GExu1out(3)
            ReDim GExu2out(3)
            ReDim GExu3out(3)
            ReDim GExpin(3)
            ReDim GExpout(3)
        End Sub
    End Structure

    ''' <summary>
    ''' The layout is six Shorts (12 bytes) plus five inline four-Short arrays (40 bytes), 52 bytes
    ''' in all. MC07_UPortOut, MC07_UPortOrOut and MC07_UPortAndOut receive it directly, and
    ''' MC07_S_UNIT_COMMAND embeds it.
    ''' </summary>
    Public Structure MC07_S_OUT_PORT
        ' 出力Ioポート
        Public Gpout As Short                   ' GP_OUTポート　MC07_GP_OUT
        Public Gp0out As Short                  ' GP0_OUTポート MC07_GP0_OUT
        Public Gp1out As Short                  ' GP1_OUTポート　MC07_GP1_OUT
        Public Exp0out As Short                 ' EXP0_OUTポート MC07_EXP0_OUT
        Public Exp1out As Short                 ' EXP1_OUTポート MC07_EXP1_OUT
        Public Ctlp0out As Short                ' CTLP0_OUTポート　MC07_CTLP0_OUT
        ''' <summary>
        ''' The GExu0out to GExu3out arrays line up with the output masks MC07_SEL_GEXU0_OUT to
        ''' MC07_SEL_GEXU3_OUT, bits 8–11 of IoPortSel.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu0out() As Short ' 拡張ユニット0出力1/0[i]ポートb0-b3
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu1out() As Short ' 拡張ユニット1出力1/0[i]ポートb0-b3
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu2out() As Short ' 拡張ユニット2出力1/0[i]ポートb0-b3
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExu3out() As Short ' 拡張ユニット3出力1/0[i]ポートb0-b3
        ' 拡張出力Ioポート
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4)> Public GExpout() As Short  ' 拡張ユニット出力1/0[i]ポート
        '
        '   機能：メンバーの初期化
        '   引数：
        '     　
        '   戻値：
        '
        Public Sub Initialize()
            ' Five arrays of four elements each. Omitting any one of them stops
            ' MC07_S_UNIT_COMMAND as well as this structure from marshaling.
            ReDim GExu0out(3)
            ReDim GExu1out(3)
            ReDim GExu2out(3)
            ReDim GExu3out(3)
            ReDim GExpout(3)
        End Sub
    End Structure

    '******************************************************************************
    '            Library Function Prototype
    '******************************************************************************
    '-----------------------------------------------------------------------------
    '   環境設定コマンド製品
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_Environment
    ' 機能:   環境設定データを設定します。
    ' 引数：  Short BoardNo　             I: ボード番号
    '     　  Short CommRate　            I: 通信転送速度
    '     　  Short RetryCount　          I: リトライ回数
    '     　  MC07_S_RESULT　            O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_Environment Lib "AL2UsbC.dll" _
        (ByVal BoardNo As Short, ByVal CommRate As Short, ByVal RetryCount As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   環境設定コマンド製品
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_ReadSlaveInfo
    '   　　  マクロコントローラに接続されたスレーブ情報を読み込みます。
    ' 引数：  Short BoardNo　　　　　　　　　I: ボード番号
    '     　  MC07_S_SLAVE_INFO psSlaveInfo　　             O: スレーブ情報
    '     　  MC07_S_RESULT　psResult         　　　　　 O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_ReadSlaveInfo Lib "AL2UsbC.dll" _
        (ByVal BoardNo As Short, ByRef psSlaveInfo As MC07_S_SLAVE_INFO, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   エラーハンドリングコマンド
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_ErrCount
    ' 機能:  　デライブラリで発生したエラーの件数を、返します。
    ' 引数：  Short BoardNo　　　　　　　　I: ボード番号
    '     　  Short pCount　                O: エラー件数
    '     　  MC07_S_RESULT　                O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_ErrCount Lib "AL2UsbC.dll" _
        (ByVal BoardNo As Short, ByRef pCount As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   エラーハンドリングコマンド
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_ClrErrCount
    ' 機能:  　デライブラリで発生したエラーの件数を、クリアします。
    ' 引数：  Short BoardNo　　　　　　　　　　I: ボード番号
    '     　  MC07_S_RESULT　                 O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_ClrErrCount Lib "AL2UsbC.dll" _
        (ByVal BoardNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    '******************************************************************************
    '            USB Library Function Prototype
    '******************************************************************************
    '-----------------------------------------------------------------------------
    '   デバイスオープン
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_UOpen
    ' 機能:  　指定されたユニット内の全軸に対する制御ハンドルを取得します．
    ' 引数：  Short UnitNo　　　　　　　　　　I: ユニット番号（0-3）
    '     　  Integer phUnit                 O: ユニット内の全軸に対する制御用ハンドル値
    '     　  MC07_S_RESULT　                O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_UOpen Lib "AL2UsbC.dll" _
        (ByVal UnitNo As Short, ByRef phUnit As Integer, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '
    ' 関数: 　Public Declare Function MC07_UClose
    ' 機能:  　指定されたユニット内軸に対する制御ハンドルを開放します．
    ' 引数：  Integer hUnit                   I: ユニット内の全軸に対する制御用ハンドル値
    '     　  MC07_S_RESULT                   O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_UClose Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   イベントエラー，セレクションエラークリア
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_UClrError
    ' 機能:  　指定された軸のイベントエラーおよびセレクションエラーをクリアします．
    ' 引数：  Integer hUnit                   I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Integer AxisSel                I: 軸選択
    '     　  MC07_S_RESULT　                O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_UClrError Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   拡張ユニット通信設定コマンド(0-3)
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_UWExUnitCommMode
    ' 機能:  　指定されたユニットに拡張ユニットの通信方式を設定します．
    ' 引数：    Integer hUnit                 I: ユニット内の全軸に対する制御用ハンドル値
    '     　    Short CommRate                I: 通信転送速度
    '     　    Short RetryCount              I: リトライ回数
    '     　    Short IoBit                   I: プロトコルI/Oポート幅
    '     　    MC07_S_RESULT　               O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_UWExUnitCommMode Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal CommRate As Short, ByVal RetryCount As Short, _
         ByVal IoBit As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    '
    ' 関数: 　Public Declare Function MC07_UWExUnitCommControl
    ' 機能:  　指定されたユニットに拡張ユニットの通信設定を行います．
    ' 引数：  Integer hUnit                   I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Short ControlSel               I: 通信開始　停止指定
    '     　　MC07_S_RESULT　                O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_UWExUnitCommControl Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal ControlSel As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '
    ' 関数: 　Public Declare Function MC07_URExUnitCommStatus
    ' 機能:  　指定されたユニットの拡張ユニットの通信ステータスを読み込みます．
    ' 引数：  Integer hUnit                   I: ユニット内の全軸に対する制御用ハンドル値
    ' 　　    Short pStatus                   O: 通信ステータス　0/1
    ' 　　    MC07_S_RESULT　                 O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_URExUnitCommStatus Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByRef pStatus As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '
    ' 関数: 　Public Declare Function MC07_URExUnitCommMode
    ' 機能:  　指定されたユニットの拡張ユニットの通信方式を読み込みます．
    ' 引数：  Integer hUnit                    I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Short pCommRate　                O: 通信転送速度
    ' 　　    MC07_S_RESULT　                  O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_URExUnitCommMode Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByRef pCommRate As Short, ByRef pRetryCount As Short, _
         ByRef pIoBit As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   無線拡張ユニットコマンド(0-3)
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_UWGExUnitCommMode
    ' 機能:  　指定されたユニットに無線拡張ユニットの通信方式を設定します．
    ' 引数：    Integer hUnit                 I: ユニット内の全軸に対する制御用ハンドル値
    '     　    Short CommRate                I: 通信転送速度
    '     　    Short RetryCount              I: リトライ回数
    '     　    Short IoBit                   I: プロトコルI/Oポート幅
    '     　    MC07_S_RESULT　               O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_UWGExUnitCommMode Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal CommRate As Short, ByVal RetryCount As Short, _
         ByVal IoBit As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    '
    ' 関数: 　Public Declare Function MC07_UWGExUnitCommControl
    ' 機能:  　指定されたユニットに無線拡張ユニットの通信設定を行います．
    ' 引数：  Integer hUnit                   I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Short ControlSel               I: 通信開始　停止指定
    '     　　MC07_S_RESULT　                O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_UWGExUnitCommControl Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal ControlSel As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '
    ' 関数: 　Public Declare Function MC07_URGExUnitCommStatus
    ' 機能:  　指定されたユニットの拡張ユニットの通信ステータスを読み込みます．
    ' 引数：  Integer hUnit                   I: ユニット内の全軸に対する制御用ハンドル値
    ' 　　    Short pStatus                   O: 通信ステータス　0/1
    ' 　　    MC07_S_RESULT　                 O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_URGExUnitCommStatus Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByRef pStatus As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '
    ' 関数: 　Public Declare Function MC07_URGExUnitCommMode
    ' 機能:  　指定されたユニットの拡張ユニットの通信方式を読み込みます．
    ' 引数：  Integer hUnit                    I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Short pCommRate　                O: 通信転送速度
    ' 　　    MC07_S_RESULT　                  O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_URGExUnitCommMode Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByRef pCommRate As Short, ByRef pRetryCount As Short, _
         ByRef pIoBit As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   Ioポート連続コマンド
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_UWDriveIo
    ' 機能:  　指定されたユニットに送出するコマンドを設定し，コマンド座標を絶対座標扱いとし，即時コマンドを実行します．
    ' 引数：  Integer hUnit                        I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Integer AxisSel                     I: 軸選択
    '     　  Integer IoPortSel                   I: 出力するIoポートの選択
    '     　  MC07_S_UNIT_COMMAND ptUnitCmd        I: 全軸に対するコマンドデータ
    '     　  MC07_S_RESULT                       O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_UWDriveIo Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal IoPortSel As Integer, _
         ByRef psUnitCmd As MC07_S_UNIT_COMMAND, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   回路動作コマンド
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_UWRDrive
    ' 機能:  　指定されたユニットに送出するコマンドを設定し，コマンド座標を絶対座標扱いとし，即時コマンドを実行します．
    ' 引数：  Integer hUnit                        I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Integer AxisSel                     I: 軸選択
    '     　  MC07_S_UNIT_COMMAND ptUnitCmd        I: 全軸に対するコマンドデータ
    '     　  MC07_S_UNIT_STATUS ptUnitStatus     O: 全軸に対するステータスデータ
    '     　  MC07_S_RESULT                       O: 実行結果
    ' 戻り値：True 　実行完了　False　実行失敗
    Public Declare Function MC07_UWRDrive Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitCmd As MC07_S_UNIT_COMMAND, ByRef psUnitStatus As MC07_S_UNIT_STATUS, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   原点出力コマンド
    '-----------------------------------------------------------------------------
    '
    ' 関数: 　Public Declare Function MC07_URStatus1Io
    ' 機能:  　ステータス1コマンドを送出し，全軸に対するステータスデータを読込みます．
    '         併せて，Ioポートの選択に対応する複数のIoデータを取得します．
    ' 引数：  Integer hUnit                        I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Integer AxisSel                     I: 軸選択
    '     　  Integer IoPortSel                   I: 入力するIoポートの選択 
    '     　  MC07_S_UNIT_STATUS  ptUnitStatus    O: 全軸に対するステータスデータ
    '     　  MC07_S_RESULT                       O: 実行結果
    '　    【補足】各コマンドの説明では，内部処理の説明のためコマンドビットについて次のような表記を使用しています．
    '        [打点(-), X（-）,[SX-(-)]
    Public Declare Function MC07_URStatus1Io Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal IoPortSel As Integer, _
         ByRef psUnitStatus As MC07_S_UNIT_STATUS, ByRef psResult As MC07_S_RESULT) As Boolean
    '
    ' 関数: 　Public Declare Function MC07_URStatus1Io_6
    ' 機能:  　ステータス1コマンドを送出し，全軸に対するステータスデータを読込みます．
    '         併せて，Ioポートの選択に対応する複数のIoデータを取得します．
    ' 引数：  Integer hUnit                        I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Integer AxisSel                     I: 軸選択
    '     　  Integer IoPortSel                   I: 入力するIoポートの選択 
    '     　  MC07_S_UNIT_STATUS_6  ptUnitStatus6   O: 全軸に対するステータスデータ
    '     　  MC07_S_RESULT                       O: 実行結果
    Public Declare Function MC07_URStatus1Io_6 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal IoPortSel As Integer, _
         ByRef psUnitStatus As MC07_S_UNIT_STATUS_6, ByRef psResult As MC07_S_RESULT) As Boolean
    '
    ' 関数: 　Public Declare Function MC07_URStatus1PcntIo
    ' 機能:  　ステータス1Pコマンドを送出し，全軸に対するステータスデータを読込みます
    '         併せて，Ioポートの選択に対応する複数のIoデータを取得します．
    ' 引数：  Integer hUnit                        I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Integer AxisSel                     I: 軸選択
    '     　  Integer IoPortSel                   I: 入力するIoポートの選択 
    '     　  MC07_S_UNIT_STATUS  ptUnitStatus    O: 全軸に対するステータスデータ
    '     　  MC07_S_RESULT                       O: 実行結果
    Public Declare Function MC07_URStatus1PcntIo Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal IoPortSel As Integer, _
         ByRef psUnitStatus As MC07_S_UNIT_STATUS, ByRef psResult As MC07_S_RESULT) As Boolean
    '
    ' 関数: 　Public Declare Function MC07_URStatus1PcntIo_6
    ' 機能:  　ステータス1Pコマンドを送出し，全軸に対するステータスデータを読込みます
    '         併せて，Ioポートの選択に対応する複数のIoデータを取得します．
    ' 引数：  Integer hUnit                        I: ユニット内の全軸に対する制御用ハンドル値
    '     　  Integer AxisSel                     I: 軸選択
    '     　  Integer IoPortSel                   I: 入力するIoポートの選択 
    '     　  MC07_S_UNIT_STATUS_6  ptUnitStatus6   O: 全軸に対するステータスデータ
    '     　  MC07_S_RESULT                       O: 実行結果
    Public Declare Function MC07_URStatus1PcntIo_6 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal IoPortSel As Integer, _
         ByRef psUnitStatus As MC07_S_UNIT_STATUS_6, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   Ioポートコマンド（ユニット）
    '-----------------------------------------------------------------------------
    Public Declare Function MC07_UPortOut Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal IoPortSel As Integer, _
         ByRef psOutPort As MC07_S_OUT_PORT, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The signature matches MC07_UPortOut exactly. The Boolean return of a Declare is marshaled as
    ''' a 4-byte Windows BOOL, so any nonzero native value arrives as True.
    ''' </summary>
    Public Declare Function MC07_UPortOrOut Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal IoPortSel As Integer, _
         ByRef psOutPort As MC07_S_OUT_PORT, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The signature again matches MC07_UPortOut; psOutPort travels by address, so its arrays must
    ''' already hold four elements each.
    ''' </summary>
    Public Declare Function MC07_UPortAndOut Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal IoPortSel As Integer, _
         ByRef psOutPort As MC07_S_OUT_PORT, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This call fills an MC07_S_IN_PORT. The input bits of IoPortSel lie in the high 16 bits
    ''' (GP_IN = 0x10000), not in the output positions.
    ''' </summary>
    Public Declare Function MC07_UPortIn Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal IoPortSel As Integer, _
         ByRef psInPort As MC07_S_IN_PORT, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   MCMコマンド
    '-----------------------------------------------------------------------------
    Public Declare Function MC07_UReadMcmStatus Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmStatus As MC07_S_UNIT_MCM_STATUS, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This call fills the 32-byte, four-axis error block for the axes selected in AxisSel.
    ''' </summary>
    Public Declare Function MC07_UReadMcmErrorStatus Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmErrorStatus As MC07_S_UNIT_MCM_ERROR_STATUS, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Spec0 works on the whole unit with one Short and no AxisSel, whereas Spec1 to Spec5 take a
    ''' mask plus the per-axis MC07_S_UNIT_MCM_SPEC.
    ''' </summary>
    Public Declare Function MC07_USetMcmSpec0 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal Spec As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UGetMcmSpec0 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByRef pSpec As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_USetMcmSpec1 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UGetMcmSpec1 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_USetMcmSpec2 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UGetMcmSpec2 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_USetMcmSpec3 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UGetMcmSpec3 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_USetMcmSpec4 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UGetMcmSpec4 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_USetMcmSpec5 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UGetMcmSpec5 Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmSpec As MC07_S_UNIT_MCM_SPEC, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' A ByVal Byte array is marshaled as a pointer to its first element, and no length travels
    ''' with it. The DLL sees only the bytes the caller supplies.
    ''' </summary>
    Public Declare Function MC07_UReleaseMcmSheetLock Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal SheetNo As Short, ByVal Password() As Byte, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Upload and Download take only a sheet number and the unit handle, with no data buffer in
    ''' managed code.
    ''' </summary>
    Public Declare Function MC07_UUploadMcmSheet Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal SheetNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UDownloadMcmSheet Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal SheetNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Axis here is a single index such as MC07_X, not a MC07_SEL_* mask. psCmdData is ByRef, so
    ''' the one 8-byte record is passed by address.
    ''' </summary>
    Public Declare Function MC07_UWriteMcmRam Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal Axis As Short, ByVal Address As Integer, _
         ByRef psCmdData As MC07_S_COMMAND_DATA, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UReadMcmRam Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal Axis As Short, ByVal Address As Integer, _
         ByRef psCmdData As MC07_S_COMMAND_DATA, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The Ex variants share the exact signature of MC07_UWriteMcmRam and MC07_UReadMcmRam.
    ''' </summary>
    Public Declare Function MC07_UWriteMcmRamEx Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal Axis As Short, ByVal Address As Integer, _
         ByRef psCmdData As MC07_S_COMMAND_DATA, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UReadMcmRamEx Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal Axis As Short, ByVal Address As Integer, _
         ByRef psCmdData As MC07_S_COMMAND_DATA, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This call fills SheetNo and four per-axis addresses for the axes selected in AxisSel.
    ''' </summary>
    Public Declare Function MC07_UReadMcmInfo Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmInfo As MC07_S_UNIT_MCM_INFO, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' WaitTime is a Short, so the largest value that can be passed is 32767.
    ''' </summary>
    Public Declare Function MC07_UWaitMcmReady Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByVal WaitTime As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' pWaitSts receives one Short for the whole AxisSel selection.
    ''' </summary>
    Public Declare Function MC07_UReadMcmWaitStatus Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef pWaitSts As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This call takes only the handle and the mask, with no data.
    ''' </summary>
    Public Declare Function MC07_UBreakMcmWait Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The per-axis Address values in the start block are passed together with AxisSel.
    ''' </summary>
    Public Declare Function MC07_UStartMcm Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, _
         ByRef psUnitMcmStartData As MC07_S_UNIT_MCM_START_DATA, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Pause, restart and the two stop calls below all share the same handle-plus-mask signature.
    ''' </summary>
    Public Declare Function MC07_UPauseMcm Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_URestartMcm Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_UFsstopMcm Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_USlstopMcm Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This clears MCM errors per axis mask, separate from MC07_UClrError and the per-device
    ''' MC07_ClrError.
    ''' </summary>
    Public Declare Function MC07_UClrMcmError Lib "AL2UsbC.dll" _
        (ByVal hUnit As Integer, ByVal AxisSel As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   軸デバイスコマンド
    '-----------------------------------------------------------------------------
    Public Declare Function MC07_BOpen Lib "AL2UsbC.dll" _
        (ByVal UnitNo As Short, ByVal Axis As Short, ByRef phDev As Integer, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This releases a per-axis handle from MC07_BOpen. Per-axis handles are separate from the unit
    ''' handle of MC07_UOpen, and each needs its own close.
    ''' </summary>
    Public Declare Function MC07_BClose Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This takes only the device handle; unlike MC07_UClrError it has no axis mask, because the
    ''' handle already names a single axis.
    ''' </summary>
    Public Declare Function MC07_ClrError Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The fixed 16-slot command and data buffers are sent together with Count.
    ''' </summary>
    Public Declare Function MC07_BufWDrive Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef psCmdBuf As MC07_S_COMMAND_BUF, ByRef psDataBuf As MC07_S_DATA_BUF, _
         ByVal Count As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' pData is ByRef, so the DLL gets the address of the caller's Integer, and anything written
    ''' there lands in that variable.
    ''' </summary>
    Public Declare Function MC07_LWDrive Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal Cmd As Short, ByRef pData As Integer, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This is a data-only write, with no command code.
    ''' </summary>
    Public Declare Function MC07_LWData Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' MC07_S_DATA must be initialized to four Shorts. MC07_SetData can fill it from an Integer
    ''' beforehand.
    ''' </summary>
    Public Declare Function MC07_IWDrive Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal Cmd As Short, ByRef psData As MC07_S_DATA, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_IWData Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef psData As MC07_S_DATA, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' A ByVal array of MC07_S_COMMAND_DATA is marshaled as a C-style array of 8-byte elements
    ''' (Short, padding, Integer). Count travels alongside it.
    ''' </summary>
    Public Declare Function MC07_LWDriveBuf Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal CmdDataBuf() As MC07_S_COMMAND_DATA, ByVal Count As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The command word is passed by reference, as one Short.
    ''' </summary>
    Public Declare Function MC07_BWDriveCommand Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pCmd As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Data1 and Data2 each move one Short; the Read counterparts are MC07_BRDriveData1 and
    ''' MC07_BRDriveData2.
    ''' </summary>
    Public Declare Function MC07_BWDriveData1 Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BWDriveData2 Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This fills the 16-Short MC07_S_STATUS_BUF, which must be initialized first.
    ''' </summary>
    Public Declare Function MC07_AllRStatus Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef psStsBuf As MC07_S_STATUS_BUF, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Status1 to Status5 each read one Short into pStatus.
    ''' </summary>
    Public Declare Function MC07_BRStatus1 Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BRStatus2 Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BRStatus3 Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BRStatus4 Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BRStatus5 Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' A ByVal Short array is blittable, so it is pinned and passed as a pointer, and values the
    ''' DLL writes appear in the caller's array. No length is passed, so the array must already be
    ''' large enough for what the DLL writes.
    ''' </summary>
    Public Declare Function MC07_BRStatusBuf Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal StatusBuf() As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This reads one Integer. MC07_IRDrive returns the same kind of data as a four-Short
    ''' MC07_S_DATA, which MC07_GetData turns into an Integer.
    ''' </summary>
    Public Declare Function MC07_LRDrive Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pData As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_IRDrive Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef psData As MC07_S_DATA, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BRDriveData1 Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BRDriveData2 Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' One call carries a command, an Integer to write and an Integer to read back.
    ''' </summary>
    Public Declare Function MC07_LWRDrive Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal Cmd As Short, ByRef pWriteData As Integer, ByRef pReadData As Integer, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' A command goes out and an Integer comes back, with no write data.
    ''' </summary>
    Public Declare Function MC07_BWRDrive Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal Cmd As Short, ByRef pReadData As Integer, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This exchanges one Short with the device I/O through a ByRef parameter.
    ''' </summary>
    Public Declare Function MC07_WriteDeviceIo Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_ReadDeviceIo Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This reads one Short; MC07_S_AXIS_MCM_STATUS has a field of the same name.
    ''' </summary>
    Public Declare Function MC07_BRNopData Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Both waits take a Short WaitTime with a ceiling of 32767.
    ''' </summary>
    Public Declare Function MC07_BWaitDriveCommand Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal WaitTime As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BWaitComregNotFull Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal WaitTime As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' pWaitSts receives one Short for this device handle.
    ''' </summary>
    Public Declare Function MC07_BIsWait Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pWaitSts As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The per-device counterpart of MC07_UBreakMcmWait, taking no axis mask.
    ''' </summary>
    Public Declare Function MC07_BBreakWait Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   速度・補間コマンド
    '-----------------------------------------------------------------------------
    Public Declare Function MC07_SetSpeedRate Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal ResolNo As Short, ByRef psSpeedRate As MC07_S_SPEED_RATE, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This call returns the resolution number through pResolNo along with the 40-byte speed block.
    ''' </summary>
    Public Declare Function MC07_ReadSpeedRate Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pResolNo As Short, ByRef psSpeedRate As MC07_S_SPEED_RATE, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The parameters are two axis handles, one for X and one for Y, plus a drive spec and the
    ''' target. The signature matches MC07_IncStrCp.
    ''' </summary>
    Public Declare Function MC07_McIncStrCp Lib "AL2UsbC.dll" _
        (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, _
         ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The circular form adds Dir and a centre position to the straight-line parameters. The
    ''' signature matches MC07_IncCirCp.
    ''' </summary>
    Public Declare Function MC07_McIncCirCp Lib "AL2UsbC.dll" _
        (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, ByVal Dir As Short, _
         ByRef psCenterPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_IncStrCp Lib "AL2UsbC.dll" _
        (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, _
         ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_IncCirCp Lib "AL2UsbC.dll" _
        (ByVal hDevX As Integer, ByVal hDevY As Integer, ByVal DrvSpec As Short, ByVal Dir As Short, _
         ByRef psCenterPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' No device handle is taken, so the call works from the positions and Dir alone, without
    ''' opening any axis.
    ''' </summary>
    Public Declare Function MC07_GetCirShortPulse Lib "AL2UsbC.dll" _
        (ByVal Dir As Short, ByRef psCenterPosition As MC07_S_XY_POSITION, _
         ByRef psTargetPosition As MC07_S_XY_POSITION, ByRef pShortPulse As Integer, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' There is no handle here either. The pass and target points go in, and the centre plus a
    ''' direction Short come out.
    ''' </summary>
    Public Declare Function MC07_GetCirCenterPosition Lib "AL2UsbC.dll" _
        (ByRef psPassPosition As MC07_S_XY_POSITION, ByRef psTargetPosition As MC07_S_XY_POSITION, _
         ByRef pDir As Short, ByRef psCenterPosition As MC07_S_XY_POSITION, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This needs both axis handles and converts an absolute XY position into an incremental one.
    ''' </summary>
    Public Declare Function MC07_IncFromAbs Lib "AL2UsbC.dll" _
        (ByVal hDevX As Integer, ByVal hDevY As Integer, ByRef psAbsPosition As MC07_S_XY_POSITION, _
         ByRef psIncPosition As MC07_S_XY_POSITION, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   原点復帰コマンド
    '-----------------------------------------------------------------------------
    Public Declare Function MC07_ReadOrgStatus Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pStatus As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' Spec is a Short here, while MC07_S_ORG_PARAM.Spec read back is an Integer.
    ''' </summary>
    Public Declare Function MC07_SetOrgSpec Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal Spec As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_SetOrgMarginPulse Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal MarginPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The three delays are Shorts, so each is limited to the range −32768 to 32767.
    ''' </summary>
    Public Declare Function MC07_SetOrgDelay Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal LimitDelay As Short, ByVal ScanDelay As Short, ByVal PulseDelay As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_SetOrgErrorPulse Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal CScanErrorPulse As Integer, ByVal PulseErrorPulse As Integer, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_SetOrgOffsetPulse Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal OffsetPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_SetOrgPresetPulse Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal PresetPulse As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_ReadOrgParam Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef psOrgParam As MC07_S_ORG_PARAM, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This takes only the device handle and resets the origin flag.
    ''' </summary>
    Public Declare Function MC07_ResetOrgFlag Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' OrgType is a Short, in the same numeric space as the MC07_ORG* constants.
    ''' </summary>
    Public Declare Function MC07_Org Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal OrgType As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   データ変換・仕様設定コマンド
    '-----------------------------------------------------------------------------
    Public Declare Sub MC07_SetData Lib "AL2UsbC.dll" _
        (ByVal Data As Integer, ByRef psData As MC07_S_DATA)

    ''' <summary>
    ''' This returns the Integer directly, with no handle and no result structure. psData must
    ''' already hold its four Shorts.
    ''' </summary>
    Public Declare Function MC07_GetData Lib "AL2UsbC.dll" _
        (ByRef psData As MC07_S_DATA) As Integer

    ''' <summary>
    ''' The getters return the same Short through a ByRef parameter, pairing with each setter.
    ''' </summary>
    Public Declare Function MC07_SetEabSpec Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal Spec As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_GetEabSpec Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pSpec As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_SetPulseDirSpec Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByVal Spec As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_GetPulseDirSpec Lib "AL2UsbC.dll" _
        (ByVal hDev As Integer, ByRef pSpec As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   Ioポートコマンド（ポート）
    '-----------------------------------------------------------------------------
    Public Declare Function MC07_BPortOpen Lib "AL2UsbC.dll" _
        (ByVal UnitNo As Short, ByVal IoPort As Short, ByRef phPort As Integer, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This closes a handle from MC07_BPortOpen, which was opened with a single port number such as
    ''' MC07_GP_OUT, not a mask.
    ''' </summary>
    Public Declare Function MC07_BPortClose Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The Out, OrOut, AndOut and In calls on a port handle each move one Short by reference.
    ''' </summary>
    Public Declare Function MC07_BPortOut Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BPortOrOut Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BPortAndOut Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BPortIn Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' SigNo picks a single signal on the opened port.
    ''' </summary>
    Public Declare Function MC07_BSigActiveOut Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByVal SigNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BSigNotActiveOut Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByVal SigNo As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' This reads one signal into pData.
    ''' </summary>
    Public Declare Function MC07_BSigIn Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByVal SigNo As Short, ByRef pData As Short, _
         ByRef psResult As MC07_S_RESULT) As Boolean

    ''' <summary>
    ''' The latch edge, clear and data calls each exchange one Short through the port handle.
    ''' </summary>
    Public Declare Function MC07_BWLatchEdge Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BRLatchEdge Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BWLatchClr Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    Public Declare Function MC07_BRLatchData Lib "AL2UsbC.dll" _
        (ByVal hPort As Integer, ByRef pData As Short, ByRef psResult As MC07_S_RESULT) As Boolean

    '-----------------------------------------------------------------------------
    '   符号変換
    '-----------------------------------------------------------------------------
    Public Declare Function MC07_Unsigned16 Lib "AL2UsbC.dll" _
        (ByVal Data As Short) As UShort

    ''' <summary>
    ''' A VB Short holds −32768 to 32767 and a UShort holds 0 to 65535. The same 16 bits 0xFFFF read
    ''' as −1 in a Short and as 65535 in a UShort.
    ''' </summary>
    Public Declare Function MC07_Signed16 Lib "AL2UsbC.dll" _
        (ByVal Data As UShort) As Short

    ''' <summary>
    ''' The 32-bit pair works on Integer and UInteger, whose ranges differ in the same way:
    ''' 0xFFFFFFFF reads as −1 in an Integer and as 4294967295 in a UInteger.
    ''' </summary>
    Public Declare Function MC07_Unsigned32 Lib "AL2UsbC.dll" _
        (ByVal Data As Integer) As UInteger

    Public Declare Function MC07_Signed32 Lib "AL2UsbC.dll" _
        (ByVal Data As UInteger) As Integer

End Module
