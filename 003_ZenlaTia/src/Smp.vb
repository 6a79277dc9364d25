' Drives one motion axis through the Mc07A library from a Windows Forms window, and also reads and
' writes four general-purpose input and output bits on a separate pair of ports.
' Command_Open_Click opens the device into the shared handle hDev. Most motion handlers then
' follow one order: CheckStatus1 waits for idle and rejects a latched error, a single drive write
' or command starts the move, ButtonDisable locks the panel, ReadyWait polls until the oscillator
' stops while pumping window messages, StopCodeDisplay reports the stop reason, and ButtonEnable
' unlocks. The general IO handlers use their own handles, hInPort1 and hOutPort1, and only read or
' write port bits. Each handler initialises its own result structure, and its failure paths print
' element 1 of that structure.
Imports System.Windows.Forms
Public Class Smp
    ''' <summary>
    ''' Motion device handle written by MC07_BOpen in Command_Open_Click and read by every motion
    ''' handler, by ReadyWait and by Smp_Closed.
    ''' </summary>
    Dim hDev As Integer
    ''' <summary>
    ''' Handle of general input port 1. Button_OpenGenIO_Click sets it, only Button_ReadGenIn0_Click
    ''' reads data through it, and Button_CloseGenIO_Click or Smp_Closed closes it.
    ''' </summary>
    Dim hInPort1 As Integer
    ''' <summary>
    ''' Handle of general output port 1. The handlers write it with MC07_BPortOut and also read it
    ''' back with MC07_BPortIn to learn the current output bits.
    ''' </summary>
    Dim hOutPort1 As Integer

    '-----------------------------------------------------------------------------
    '機能：ボタン制御（コマンドボタンをすべてDisable）
    '-----------------------------------------------------------------------------
    Private Sub ButtonDisable()
        ' Button_FastStop and Button_SlowStop are left as they are, so the user can still stop the
        ' running drive while ReadyWait pumps messages. Button_Open and the general IO buttons are
        ' also untouched.
        Button_Close.Enabled = False
        Button_End.Enabled = False
        Button_Reset.Enabled = False
        Button_DataSet.Enabled = False
        Button_Ccw_Scan.Enabled = False
        Button_Cw_Scan.Enabled = False
        Button_Org.Enabled = False
        Button_Rtn.Enabled = False
        Button_Ccw_Index.Enabled = False
        Button_Cw_Index.Enabled = False
        Button_Demo.Enabled = False
        Button_ClrError.Enabled = False

    End Sub

    '-----------------------------------------------------------------------------
    '機能：ボタン制御（コマンドボタンをすべてEnable）
    '-----------------------------------------------------------------------------
    Private Sub ButtonEnable()
        Button_Close.Enabled = True
        ' End stays off. This is called after motion handlers that act on the open device, and
        ' only Command_Close_Click turns End on once the device is closed.
        Button_End.Enabled = False
        Button_Reset.Enabled = True
        Button_DataSet.Enabled = True
        Button_Ccw_Scan.Enabled = True
        Button_Cw_Scan.Enabled = True
        Button_Org.Enabled = True
        Button_Rtn.Enabled = True
        Button_Ccw_Index.Enabled = True
        Button_Cw_Index.Enabled = True
        Button_Demo.Enabled = True
        Button_ClrError.Enabled = True

    End Sub

    '-----------------------------------------------------------------------------
    '機能：停止文字列表示
    '-----------------------------------------------------------------------------
    Private Sub StopCodeDisplay(ByVal StopCode As Byte)
        'ストップコードの表示
        Select Case StopCode
            ' Codes come from ReadyWait. Codes 1 to 3 can come from any drive, but 4 to 6 are set
            ' only on its origin path, when OriginDriveFlag is True.
            Case 1 'FSSTOP入力
                Label_Message.Text = "FSSTOP was input."
            Case 2 'SLSTOP入力
                Label_Message.Text = "SLSTOP was input."
            Case 3 'リミットセンサ入力
                Label_Message.Text = "LIMIT was input."
            Case 4 'センサエラー検出
                ' Codes 4 to 6 send the user to the Clear Error button, whose handler calls
                ' MC07_ClrError.
                Label_Message.Text = "SENSOR ERROR was detected." & vbNewLine & "Please Click 'Clear Error'."
            Case 5 'エラーパルスエラー検出
                Label_Message.Text = "ERROR PULSE ERROR was detected." & vbNewLine & "Please Click 'Clear Error'."
            Case 6 'アドレスエラー検出
                Label_Message.Text = "ADDRESS ERROR was detected." & vbNewLine & "Please Click 'Clear Error'."
            ' Code 7 means ReadyWait has already written the failing call's message to
            ' Label_Message, so this empty case leaves that text in place instead of overwriting
            ' it.
            Case 7 '関数失敗
            ' Code 0, a drive that stopped with none of the checked bits set, also lands here and
            ' shows the normal completion text.
            Case Else '1〜6 と 7 以外
                Label_Message.Text = "Drive ended."
        End Select
    End Sub

    '-----------------------------------------------------------------------------
    '機能：ＦＵＬＬＳＴＥＰコントローラのステータス１を読み込み，動作可能かどうかをチェック
    'Arguments:　　hDevice       in      デバイスハンドル
    'Return Values: True:動作可能  False:動作不可能
    '-----------------------------------------------------------------------------
    Private Function CheckStatus1(ByVal hDevice As Integer) As Boolean
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ステータス１
        Dim wTmpStatus1 As Short
        'LWRドライブファンクションコード
        Dim lwadr As Short
        'LWRデータ（上位）
        Dim dwtmp_up As Integer
        'LWRデータ（下位）
        Dim dwtmp_low As Integer

        ' Every early exit below returns False. Callers treat False as a reason to skip the drive,
        ' and the reason is already in Label_Message.
        CheckStatus1 = False
        'インターフェース情報構造体の初期化
        MC07_Result.Initialize()

        '発振器が停止するまで待機
        If Not Mc07A.MC07_BWaitDriveCommand(hDevice, 1000, MC07_Result) Then
            ' Waiting first lets a drive still running from an earlier command finish before its
            ' status is judged. The value 1000 is handed to the library as is.
            Label_Message.Text = "It failed in MC07_BWaitDriveCommand() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Function
        End If

        'ステータス１の読み込み
        If Not Mc07A.MC07_BRStatus1(hDevice, wTmpStatus1, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_BRStatus1() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Function
        End If

        'エラー検出？
        If (wTmpStatus1 And 16) <> 0 Then
            ' The bit with value 16 in status 1 is treated as a latched error. The code then reads
            ' function &HD1 and shows its low 16 bits as the error status. The third argument is
            ' cleared to 0 before the read, and the result is taken from the fourth.
            lwadr = &HD1
            dwtmp_up = 0
            If Not Mc07A.MC07_LWRDrive(hDevice, lwadr, dwtmp_up, dwtmp_low, MC07_Result) Then
                Label_Message.Text = "It failed in MC07_LWRDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
                Exit Function
            End If
            ' Keeps only the low 16 bits. For example, a raw &H00020004 becomes &H4 and is shown
            ' as H'4. The message sends the user to Clear Error, and until the bit drops, every
            ' handler that calls CheckStatus1 stops here.
            dwtmp_low = dwtmp_low And &HFFFF
            Label_Message.Text = "STATUS1 ERROR = 1 : ERROR STATUS = H'" & Hex(dwtmp_low) & Environment.NewLine & "Plese click 'Clrear Error'"
            Exit Function
        End If

        ' Reached only when the wait and the status read both succeeded and the error bit is
        ' clear.
        CheckStatus1 = True

    End Function

    '-----------------------------------------------------------------------------
    '機能：発振器が停止するまで待機［動作用］
    'Arguments:　　hDevice       in      デバイスハンドル
    'Return Values: なし
    '-----------------------------------------------------------------------------
    Private Sub ReadyWait(ByVal hDevice As Integer, ByRef StopCode As Byte, ByVal OriginDriveFlag As Boolean)
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ステータス１
        Dim wTmpStatus1 As Short

        '初期化
        MC07_Result.Initialize()

        '発振器が停止するまで待機
        Do
            ' DoEvents lets the form process clicks during this busy wait, which is how Fast Stop
            ' and Slow Stop reach the device in the middle of a drive.
            Application.DoEvents()
            'Now Addressの表示
            Call NowAddressDisplay(hDevice)
            ' The loop repeats while bit 0 of status 1 is set and exits on the first successful
            ' read with it clear. That last read stays in wTmpStatus1 and is reused below for the
            ' stop code of ordinary drives.
            If Not Mc07A.MC07_BRStatus1(hDevice, wTmpStatus1, MC07_Result) Then
                Label_Message.Text = "It failed in MC07_BRStatus1() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
                ' 7 marks a failed library call. StopCodeDisplay leaves the message written on the
                ' line above.
                StopCode = 7
                Exit Sub
            End If
        Loop While (wTmpStatus1 And 1) <> 0

        'Now Addressの表示
        Call NowAddressDisplay(hDevice)
        'STOPコードの取得
        If OriginDriveFlag Then
            '原点復帰動作の場合
            If Not Mc07A.MC07_ReadOrgStatus(hDevice, wTmpStatus1, MC07_Result) Then
                ' For origin drives, wTmpStatus1 is overwritten with the origin status word, so
                ' both the error bits and the stop bits below come from that word, not from status
                ' 1.
                Label_Message.Text = "It failed in MC07_ReadOrgStatus() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
                StopCode = 7
                Exit Sub
            End If
            ' Tests run from the highest priority down, and the first match wins. For example, a
            ' word with bits &H8000, &H2000 and &H20 set yields 6, not 4 or 3. &H8000S is the
            ' Short with only the sign bit set, which matches the sign bit of the Short status.
            If (wTmpStatus1 And &H8000S) <> 0 Then
                StopCode = 6 'アドレスエラー検出
            ElseIf (wTmpStatus1 And &H4000) <> 0 Then
                StopCode = 5 'エラーパルスエラー検出
            ElseIf (wTmpStatus1 And &H2000) <> 0 Then
                StopCode = 4 'センサエラー検出
            ElseIf (wTmpStatus1 And &H20) <> 0 Then
                StopCode = 3 'リミットセンサ入力
            ElseIf (wTmpStatus1 And &H40) <> 0 Then
                StopCode = 2 'SLSTOP入力
            ElseIf (wTmpStatus1 And &H80) <> 0 Then
                StopCode = 1 'FSSTOP入力
            Else
                ' 0 means none of the checked bits were set. Command_Demo_Click treats only 0 as a
                ' clean stop.
                StopCode = 0
            End If
        Else
            '動作用の場合
            If (wTmpStatus1 And &H20) <> 0 Then
                ' Ordinary drives examine only the three input-stop bits. For example, status &H60
                ' (limit plus SLSTOP) gives 3 because the limit bit is tested first.
                StopCode = 3 'リミットセンサ入力
            ElseIf (wTmpStatus1 And &H40) <> 0 Then
                StopCode = 2 'SLSTOP入力
            ElseIf (wTmpStatus1 And &H80) <> 0 Then
                StopCode = 1 'FSSTOP入力
            Else
                StopCode = 0
            End If
        End If

    End Sub

    '-----------------------------------------------------------------------------
    '機能:現在のカウンタの値を表示
    'Arguments:　　hDevice       in      デバイスハンドル
    'Return Values: なし
    '-----------------------------------------------------------------------------
    Private Sub NowAddressDisplay(ByVal hDevice As Integer)
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        ' lwadr carries the function code passed to MC07_LWRDrive, and dwdataL and dwdataU are its
        ' two data arguments.
        Dim lwadr As Short
        Dim dwdataL As Integer
        Dim dwdataU As Integer

        '初期化
        MC07_Result.Initialize()

        'カウンタの値を読み込み
        lwadr = &HD8
        ' The third argument is cleared before reading function &HD8, and the value shown is the
        ' one the call leaves in the fourth. CheckStatus1 uses the same pattern with &HD1.
        dwdataL = 0
        If Not Mc07A.MC07_LWRDrive(hDevice, lwadr, dwdataL, dwdataU, MC07_Result) Then
            ' On failure the previous Now Address text stays on screen. ReadyWait calls this on
            ' every poll, so a failing read here rewrites Label_Message on each pass while the
            ' loop keeps running.
            Label_Message.Text = "It failed in MC07_LWRDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        'Now Addressの表示
        Label_NowAddress.Text = CStr(dwdataU)
    End Sub

    ''' <summary>
    ''' Opens device 0 with the library constant MC07_X into hDev, then enables the motion buttons
    ''' and shows the counter. If the open fails, no button state changes.
    ''' </summary>
    Private Sub Command_Open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Open.Click

        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT

        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        'デバイスのオープン
        If Not Mc07A.MC07_BOpen(0, Mc07A.MC07_X, hDev, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_BOpen() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ' End is disabled while the device is open, so the process can be ended with End only
        ' after Close.
        Button_Open.Enabled = False
        Button_Close.Enabled = True
        Button_End.Enabled = False
        Button_Reset.Enabled = True
        Button_FastStop.Enabled = True
        Button_SlowStop.Enabled = True
        Button_DataSet.Enabled = True
        Button_Ccw_Scan.Enabled = True
        Button_Cw_Scan.Enabled = True
        Button_Org.Enabled = True
        Button_Rtn.Enabled = True
        Button_Ccw_Index.Enabled = True
        Button_Cw_Index.Enabled = True
        Button_Demo.Enabled = True
        Button_ClrError.Enabled = True

        'Now Addressの表示
        Call NowAddressDisplay(hDev)

    End Sub

    ''' <summary>
    ''' Closes hDev and returns the motion buttons to the state Smp_Load sets. If the close fails,
    ''' the buttons stay as they are, so the user can try Close again.
    ''' </summary>
    Private Sub Command_Close_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Close.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT

        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        'デバイスのクローズ
        If Not Mc07A.MC07_BClose(hDev, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_BClose() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        Button_Open.Enabled = True
        Button_Close.Enabled = False
        Button_End.Enabled = True
        Button_Reset.Enabled = False
        Button_FastStop.Enabled = False
        Button_SlowStop.Enabled = False
        Button_DataSet.Enabled = False
        Button_Ccw_Scan.Enabled = False
        Button_Cw_Scan.Enabled = False
        Button_Org.Enabled = False
        Button_Rtn.Enabled = False
        Button_Ccw_Index.Enabled = False
        Button_Cw_Index.Enabled = False
        Button_Demo.Enabled = False
        Button_ClrError.Enabled = False
        ' The counter label returns to its prompt, because there is no open device to read.
        Label_NowAddress.Text = "Please open the device."
    End Sub

    ''' <summary>
    ''' Clears the controller error that CheckStatus1 reports. The outcome is shown only as text,
    ''' and no button state changes.
    ''' </summary>
    Private Sub Command_ClrError_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_ClrError.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT

        '初期化
        MC07_Result.Initialize()

        If Not Mc07A.MC07_ClrError(hDev, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_ClrError() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If
        Label_Message.Text = "MC07_ClrError() succeed"

    End Sub
    ''' <summary>
    ''' The CCW and CW index handlers differ only in the sign of the value written to function
    ''' &amp;H14: -3000 here and 3000 in Command_Cw_Index_Click. ReadyWait follows the write
    ''' directly, so the write is what sets the move going.
    ''' </summary>
    Private Sub Command_Ccw_Index_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Ccw_Index.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ドライブ速度ファンクションコード
        Dim lwadr As Short
        'ドライブ速度
        Dim dwdata As Integer
        'ストップコード(1:FSSTOP 2:SLSTOP 3:リミットセンサ入力 4:センサエラー検出 5:エラーパルスエラー検出,)
        Dim StopCode As Byte

        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        ' CheckStatus1 first waits for any earlier drive to stop, so the new write follows the end
        ' of that drive.
        If Not CheckStatus1(hDev) Then Exit Sub

        'ドライブ速度ファンクションコード
        lwadr = &H14
        'ドライブ速度
        dwdata = -3000
        'ドライブ速度の格納
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ' The panel is locked only after the write succeeds, so a failed write leaves the buttons
        ' usable without needing ButtonEnable.
        ButtonDisable()

        '発振器が停止するまで待機
        Call ReadyWait(hDev, StopCode, False)

        'ストップコードの表示
        Call StopCodeDisplay(StopCode)

        ' Runs after every outcome of ReadyWait, including stop code 7.
        ButtonEnable()

    End Sub

    ''' <summary>
    ''' Mirror of Command_Ccw_Index_Click, writing +3000 to function &amp;H14.
    ''' </summary>
    Private Sub Command_Cw_Index_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Cw_Index.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ドライブ速度ファンクションコード
        Dim lwadr As Short
        'ドライブ速度
        Dim dwdata As Integer
        'ストップコード(1:FSSTOP 2:SLSTOP 3:リミットセンサ入力 4:センサエラー検出 5:エラーパルスエラー検出,)
        Dim StopCode As Byte

        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        If Not CheckStatus1(hDev) Then Exit Sub

        'ドライブ速度ファンクションコード
        lwadr = &H14
        'ドライブ速度
        dwdata = 3000
        'ドライブ速度の格納
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ButtonDisable()

        '発振器が停止するまで待機
        Call ReadyWait(hDev, StopCode, False)

        'ストップコードの表示
        Call StopCodeDisplay(StopCode)

        ButtonEnable()

    End Sub

    ''' <summary>
    ''' Scan issues a drive command instead of a data write: &amp;H13 here and &amp;H12 for CW.
    ''' ReadyWait then polls until the oscillator stops, and the stop reason comes from the input
    ''' bits.
    ''' </summary>
    Private Sub Command_Ccw_Scan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Ccw_Scan.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ドライバコマンド
        Dim hwdata As Short
        'ストップコード(1:FSSTOP 2:SLSTOP 3:リミットセンサ入力 4:センサエラー検出 5:エラーパルスエラー検出,)
        Dim StopCode As Byte


        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        ' As in the index handlers, the panel stays enabled until the device has accepted the
        ' command.
        If Not CheckStatus1(hDev) Then Exit Sub

        'ドライバコマンド
        hwdata = &H13
        'クローズドループCCWドライブコマンドの発行
        If Not Mc07A.MC07_BWDriveCommand(hDev, hwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_BWDriveCommand(H'" & Hex(hwdata) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ButtonDisable()

        '発振器が停止するまで待機
        Call ReadyWait(hDev, StopCode, False)

        'ストップコードの表示
        Call StopCodeDisplay(StopCode)

        ButtonEnable()

    End Sub

    ''' <summary>
    ''' Same sequence as Command_Ccw_Scan_Click, using drive command &amp;H12.
    ''' </summary>
    Private Sub Command_Cw_Scan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Cw_Scan.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ドライバコマンド
        Dim hwdata As Short
        'ストップコード(1:FSSTOP 2:SLSTOP 3:リミットセンサ入力 4:センサエラー検出 5:エラーパルスエラー検出,)
        Dim StopCode As Byte

        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        If Not CheckStatus1(hDev) Then Exit Sub

        'ドライバコマンド
        hwdata = &H12
        'クローズドループCWドライブコマンドの発行
        If Not Mc07A.MC07_BWDriveCommand(hDev, hwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_BWDriveCommand(H'" & Hex(hwdata) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ButtonDisable()

        '発振器が停止するまで待機
        Call ReadyWait(hDev, StopCode, False)

        'ストップコードの表示
        Call StopCodeDisplay(StopCode)

        ButtonEnable()

    End Sub


    ''' <summary>
    ''' Starts the origin return with mode MC07_ORG3 and passes True to ReadyWait. The stop code is
    ''' therefore taken from MC07_ReadOrgStatus and can also report the sensor, error-pulse and
    ''' address errors (4 to 6). Command_DataSet_Click is where the origin speed, mode and margin
    ''' are written.
    ''' </summary>
    Private Sub Command_Org_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Org.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ストップコード(1:FSSTOP 2:SLSTOP 3:リミットセンサ入力 4:センサエラー検出 5:エラーパルスエラー検出,)
        Dim StopCode As Byte

        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        If Not CheckStatus1(hDev) Then Exit Sub

        '原点復帰動作の実行
        If Not Mc07A.MC07_Org(hDev, Mc07A.MC07_ORG3, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_Org() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ButtonDisable()

        '発振器が停止するまで待機
        Call ReadyWait(hDev, StopCode, True)

        'ストップコードの表示
        Call StopCodeDisplay(StopCode)


        ButtonEnable()

    End Sub

    ''' <summary>
    ''' Writes 0 to function &amp;H80 to reset the counter, then rereads it so Now Address shows the
    ''' result. There is no CheckStatus1 call and no panel lock, because nothing here waits for a
    ''' drive.
    ''' </summary>
    Private Sub Command_Reset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Reset.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'LWRドライブファンクションコード
        Dim lwadr As Short
        'LWRデータ
        Dim dwdata As Integer

        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        'LWRドライブファンクションコード
        lwadr = &H80
        'データ
        dwdata = 0
        'カウンタのリセット
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        'Now Addressの表示
        Call NowAddressDisplay(hDev)
    End Sub

    ''' <summary>
    ''' Writes 0 to function &amp;H15 and waits as the index moves do. Command_Demo_Click writes to
    ''' the same function, first 30000 for a move and then 0 as its final step.
    ''' </summary>
    Private Sub Command_Rtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Rtn.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ドライブ速度ファンクションコード
        Dim lwadr As Short
        'ドライブ速度
        Dim dwdata As Integer
        'ストップコード(1:FSSTOP 2:SLSTOP 3:リミットセンサ入力 4:センサエラー検出 5:エラーパルスエラー検出,)
        Dim StopCode As Byte

        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        If Not CheckStatus1(hDev) Then Exit Sub

        'ドライブ速度ファンクションコード
        lwadr = &H15
        'ドライブ速度
        dwdata = 0
        'ドライブ速度の格納
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ButtonDisable()

        '発振器が停止するまで待機
        Call ReadyWait(hDev, StopCode, False)

        'ストップコードの表示
        Call StopCodeDisplay(StopCode)

        ButtonEnable()

    End Sub

    ''' <summary>
    ''' Sends drive command &amp;HFF. ButtonDisable leaves this button enabled, so it can be clicked
    ''' while another handler sits in ReadyWait's DoEvents loop, and that handler then reads the
    ''' stop bits and reports them.
    ''' </summary>
    Private Sub Command_FastStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_FastStop.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ドライバコマンド
        Dim hwdata As Short

        '初期化
        MC07_Result.Initialize()

        'ドライバコマンド
        hwdata = &HFF
        If Not Mc07A.MC07_BWDriveCommand(hDev, hwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_BWDriveCommand(H'" & Hex(hwdata) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same as Command_FastStop_Click but with drive command &amp;HFE. Label_Message is not cleared
    ''' here, so the text shown comes from the waiting handler or from a failure below.
    ''' </summary>
    Private Sub Command_SlowStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_SlowStop.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'ドライバコマンド
        Dim hwdata As Short

        '初期化
        MC07_Result.Initialize()

        'ドライバコマンド
        hwdata = &HFE
        If Not Mc07A.MC07_BWDriveCommand(hDev, hwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_BWDriveCommand(H'" & Hex(hwdata) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs a fixed sequence: origin return, counter reset, four CW index moves of 4000, a move
    ''' with 30000 at &amp;H15, and a final 0 at &amp;H15. Each step first passes CheckStatus1. Any
    ''' nonzero stop code or failed call shows its message, re-enables the buttons and ends the
    ''' demo.
    ''' </summary>
    Private Sub Command_Demo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Demo.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        ' Loop counter for the four index moves.
        Dim nCount As Short
        'LWRドライブファンクションコード
        Dim lwadr As Short
        'LWRデータ
        Dim dwdata As Integer
        'ストップコード(1:FSSTOP 2:SLSTOP 3:リミットセンサ入力 4:センサエラー検出 5:エラーパルスエラー検出,)
        Dim StopCode As Byte

        '初期化
        MC07_Result.Initialize()
        Label_Message.Text = ""

        ' The panel is locked before the first check, unlike in the single-move handlers, so every
        ' exit path below must call ButtonEnable.
        Call ButtonDisable()

        '初期状態チェック
        If Not CheckStatus1(hDev) Then
            Call ButtonEnable()
            Exit Sub
        End If

        ' 原点復帰動作
        If Not Mc07A.MC07_Org(hDev, Mc07A.MC07_ORG3, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_Org() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Call ButtonEnable()
            Exit Sub
        End If

        '発振器が停止するまで待機
        Call ReadyWait(hDev, StopCode, True)

        'ストップコードのチェック
        If StopCode <> 0 Then
            '発振器停止のストップコードの表示
            Call StopCodeDisplay(StopCode)
            ' Only 0 counts as a clean stop, so even an ordinary input stop (1 to 3) ends the demo
            ' here.
            Call ButtonEnable()
            Exit Sub
        End If

        'カウンタのリセット
        lwadr = &H80
        ' The counter is reset only after a clean origin return, so the following moves count from
        ' that point.
        dwdata = 0
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Call ButtonEnable()
            Exit Sub
        End If

        ' CW方向に4000×４回
        For nCount = 0 To 3
            '初期状態チェック
            If Not CheckStatus1(hDev) Then
                Call ButtonEnable()
                Exit Sub
            End If

            'ドライブ速度設定
            lwadr = &H14
            ' 4000 goes to the same function the index buttons use (&H14), once for each nCount
            ' from 0 to 3. ReadyWait must return 0 after each write for the next pass to start.
            dwdata = 4000
            If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
                Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
                Call ButtonEnable()
                Exit Sub
            End If

            '発振器が停止するまで待機
            Call ReadyWait(hDev, StopCode, False)

            ' ReadyWait's failure code 7 is also nonzero, so a failed status read stops the demo
            ' as well.
            If StopCode <> 0 Then
                '発振器停止のストップコードの表示
                Call StopCodeDisplay(StopCode)
                Call ButtonEnable()
                Exit Sub
            End If
        Next

        '初期状態チェック
        If Not CheckStatus1(hDev) Then
            Call ButtonEnable()
            Exit Sub
        End If

        ' CW方向に30000
        'ドライブ速度設定
        lwadr = &H15
        ' 30000 goes to &H15, the same function Command_Rtn_Click writes 0 to. The demo writes 0
        ' there only after this move stops cleanly.
        dwdata = 30000
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Call ButtonEnable()
            Exit Sub
        End If

        '発振器が停止するまで待機
        Call ReadyWait(hDev, StopCode, False)

        If StopCode <> 0 Then
            '発振器停止のストップコードの表示
            Call StopCodeDisplay(StopCode)
            Call ButtonEnable()
            Exit Sub
        End If

        '初期状態チェック
        If Not CheckStatus1(hDev) Then
            Call ButtonEnable()
            Exit Sub
        End If

        ' 解除
        'ドライブ速度設定
        lwadr = &H15
        ' The stop code of this last step is shown whatever its value; a code of 0 shows the
        ' normal completion text.
        dwdata = 0
        'ドライブ速度の格納
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Call ButtonEnable()
            Exit Sub
        End If

        '発振器が停止するまで待機
        Call ReadyWait(hDev, StopCode, False)

        ' ストップコード表示
        Call StopCodeDisplay(StopCode)


        ' The normal path ends here, as the counterpart of the ButtonDisable at the top.
        Call ButtonEnable()

    End Sub

    ''' <summary>
    ''' Writes the drive parameters in a fixed order (function codes &amp;H5, &amp;HC, &amp;H6,
    ''' &amp;H7 and &amp;H8), then origin mode &amp;H8000S and an origin margin of 5. CheckStatus1
    ''' runs before every write, so the sequence waits for the axis to be idle each time. It stops
    ''' at the first latched error or failed call, and any values written before that point stay
    ''' written. The panel is not locked here.
    ''' </summary>
    Private Sub Command_DataSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_DataSet.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        'LWRドライブファンクションコード
        Dim lwadr As Short
        'LWRデータ
        Dim dwdata As Integer

        '初期化()
        MC07_Result.Initialize()
        Label_Message.Text = ""

        ' 初期状態チェック
        If Not CheckStatus1(hDev) Then Exit Sub


        '初期速度設定[20us * 5000 = 100ms]
        lwadr = &H5
        dwdata = 5000
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If


        ' 初期状態チェック
        If Not CheckStatus1(hDev) Then Exit Sub


        '四速プロファイル設定[20us * 1000 = 20ms]
        lwadr = &HC
        dwdata = 1000
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If


        ' 初期状態チェック
        If Not CheckStatus1(hDev) Then Exit Sub


        '速度設定[5.000000Hz * 201608 = 1008040Hz = 1.01MHz]
        lwadr = &H6
        dwdata = 201608
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If


        ' 初期状態チェック
        If Not CheckStatus1(hDev) Then Exit Sub


        '加速度設定
        lwadr = &H7
        dwdata = 65537000
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If


        '初期状態チェック
        If Not CheckStatus1(hDev) Then Exit Sub


        ' 原点復帰速度
        '原点復帰速度設定
        lwadr = &H8
        dwdata = 13107400
        If Not Mc07A.MC07_LWDrive(hDev, lwadr, dwdata, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_LWDrive(H'" & Hex(lwadr) & ") : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If


        ' 初期状態チェック
        If Not CheckStatus1(hDev) Then Exit Sub


        ' 原点モードの設定
        If Not Mc07A.MC07_SetOrgSpec(hDev, &H8000S, MC07_Result) Then
            ' SetOrgSpec and SetOrgMarginPulse are library calls rather than raw function-code
            ' writes, but they follow the same check-then-write pattern.
            Label_Message.Text = "It failed in MC07_SetOrgSpec() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If


        ' 初期状態チェック
        If Not CheckStatus1(hDev) Then Exit Sub


        ' 原点検知後の移動パルス数の設定
        If Not Mc07A.MC07_SetOrgMarginPulse(hDev, 5, MC07_Result) Then
            Label_Message.Text = "It failed in MC07_SetOrgMarginPulse() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ' Shown only when all seven writes succeed.
        Label_Message.Text = "DATA SET Succeed"

    End Sub

    ''' <summary>
    ''' The End statement ends the process at once without raising the Closed event, so Smp_Closed
    ''' is called first to close the general-purpose IO ports. End is enabled only while the
    ''' device is closed.
    ''' </summary>
    Private Sub Command_End_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_End.Click

        ' Me and an empty EventArgs only fill the handler signature; Smp_Closed does not look at
        ' either argument.
        Smp_Closed(Me, New System.EventArgs())
        End

    End Sub


    ''' <summary>
    ''' Sets the start-up state. Open, End and Open General IO are enabled, the motion and port
    ''' buttons listed here are disabled, and both status labels prompt the user to open.
    ''' </summary>
    Private Sub Smp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Button_Open.Enabled = True
        Button_Close.Enabled = False
        Button_End.Enabled = True
        Button_Reset.Enabled = False
        Button_FastStop.Enabled = False
        Button_SlowStop.Enabled = False
        Button_DataSet.Enabled = False
        Button_Ccw_Scan.Enabled = False
        Button_Cw_Scan.Enabled = False
        Button_Org.Enabled = False
        Button_Rtn.Enabled = False
        Button_Ccw_Index.Enabled = False
        Button_Cw_Index.Enabled = False
        Label_NowAddress.Text = "Please open the device."

        ' The general IO panel keeps its own enable state, apart from the motion device, so the
        ' ports can be used whether or not hDev is open.
        Label_Message_GenIO.Text = "Please open General-purpose IO."
        Button_OpenGenIO.Enabled = True
        Button_CloseGenIO.Enabled = False
        Button_ReadGenIn0.Enabled = False
        Button_GenOut0.Enabled = False
        Button_GenOut1.Enabled = False
        Button_GenOut2.Enabled = False
        Button_GenOut3.Enabled = False

    End Sub

    ''' <summary>
    ''' Closes hDev and both port handles in turn. Each result is stored in nRet and ignored, so one
    ''' failing close does not stop the others from being tried.
    ''' </summary>
    Private Sub Smp_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        '戻り値
        Dim nRet As Boolean

        '初期化 
        MC07_Result.Initialize()

        '全ポートクローズ
        nRet = Mc07A.MC07_BClose(hDev, MC07_Result)
        nRet = Mc07A.MC07_BPortClose(hInPort1, MC07_Result)
        nRet = Mc07A.MC07_BPortClose(hOutPort1, MC07_Result)

    End Sub

    '-----------------------------------------------------------------------------
    '機能：汎用入出力ポートをオープンする。
    '-----------------------------------------------------------------------------
    Private Sub Button_OpenGenIO_Click(sender As Object, e As EventArgs) Handles Button_OpenGenIO.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        '入力ポートのデータ
        Dim hwDataIn As Short
        'ポートをクローズするための戻り値
        Dim nRet As Boolean

        '初期化
        MC07_Result.Initialize()
        ' Opens the input port first and then the output port. A failure at either step closes
        ' whatever this handler has already opened before exiting.
        Label_Message_GenIO.Text = ""

        'ポートのオープン（Input Port）
        If Not Mc07A.MC07_BPortOpen(0, Mc07A.MC07_IO_IN_PORT1, hInPort1, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortOpen() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        'ポートのオープン（Output Port）
        If Not Mc07A.MC07_BPortOpen(0, Mc07A.MC07_IO_OUT_PORT1, hOutPort1, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortOpen() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            ' Only the input port is open at this point, so only it is closed.
            nRet = Mc07A.MC07_BPortClose(hInPort1, MC07_Result)
            Exit Sub
        End If

        '現在の汎用出力の状態をLabel_に表示
        If Not Mc07A.MC07_BPortIn(hOutPort1, hwDataIn, MC07_Result) Then
            ' The output port is read with MC07_BPortIn, so the labels start from the outputs'
            ' current levels instead of assuming they are off.
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            ' Both ports are open here, so both are closed before giving up.
            nRet = Mc07A.MC07_BPortClose(hInPort1, MC07_Result)
            nRet = Mc07A.MC07_BPortClose(hOutPort1, MC07_Result)
            Exit Sub
        End If

        '出力ポートLED点灯または消灯
        If (hwDataIn And 1) <> 0 Then
            '点灯
            Label_GenOut0.Text = "ON"
        Else
            '消灯
            Label_GenOut0.Text = "OFF"
        End If
        ' Bits 0 to 3 of the word map to outputs 0 to 3. For example, a read of &H5 shows ON, OFF,
        ' ON and OFF.
        If (hwDataIn And 2) <> 0 Then
            '点灯
            Label_GenOut1.Text = "ON"
        Else
            '消灯
            Label_GenOut1.Text = "OFF"
        End If
        If (hwDataIn And 4) <> 0 Then
            '点灯
            Label_GenOut2.Text = "ON"
        Else
            '消灯
            Label_GenOut2.Text = "OFF"
        End If
        If (hwDataIn And 8) <> 0 Then
            '点灯
            Label_GenOut3.Text = "ON"
        Else
            '消灯
            Label_GenOut3.Text = "OFF"
        End If

        '汎用入力の読み込み
        Button_ReadGenIn0.Enabled = True
        ' PerformClick raises Click only when the button can be selected, so the button is enabled
        ' on the line above. The click fills the input labels through Button_ReadGenIn0_Click.
        Button_ReadGenIn0.PerformClick()

        ' Reached only when both ports opened and the output read succeeded. The earlier failures
        ' exit first, which leaves Open available for another try.
        Button_OpenGenIO.Enabled = False
        Button_CloseGenIO.Enabled = True
        Button_GenOut0.Enabled = True
        Button_GenOut1.Enabled = True
        Button_GenOut2.Enabled = True
        Button_GenOut3.Enabled = True
    End Sub

    '-----------------------------------------------------------------------------
    '機能：汎用入出力ポートをクローズする
    '-----------------------------------------------------------------------------
    Private Sub Button_CloseGenIO_Click(sender As Object, e As EventArgs) Handles Button_CloseGenIO.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        '初期化
        MC07_Result.Initialize()

        'ポートのクローズ（汎用入力ポート）
        If Not Mc07A.MC07_BPortClose(hInPort1, MC07_Result) Then
            ' If the input port fails to close, the handler stops before trying the output port
            ' and leaves the buttons unchanged, so Close can be pressed again.
            Label_Message_GenIO.Text = "It failed in MC07_BPortClose() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        'ポートのクローズ（汎用出力ポート）
        If Not Mc07A.MC07_BPortClose(hOutPort1, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortClose() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        '画面設定を初期状態に戻す
        Label_Message_GenIO.Text = ""
        ' The labels are blanked, so no stale ON or OFF state stays shown once the ports are
        ' closed.
        Label_GenOut0.Text = ""
        Label_GenOut1.Text = ""
        Label_GenOut2.Text = ""
        Label_GenOut3.Text = ""
        Label_GenIn0.Text = ""
        Label_GenIn1.Text = ""
        Label_GenIn2.Text = ""
        Label_GenIn3.Text = ""
        Button_OpenGenIO.Enabled = True
        Button_CloseGenIO.Enabled = False
        Button_ReadGenIn0.Enabled = False
        Button_GenOut0.Enabled = False
        Button_GenOut1.Enabled = False
        Button_GenOut2.Enabled = False
        Button_GenOut3.Enabled = False
    End Sub

    '-----------------------------------------------------------------------------
    '機能：汎用出力端子を反転させる
    '-----------------------------------------------------------------------------
    Private Sub Button_GenOut0_Click(sender As Object, e As EventArgs) Handles Button_GenOut0.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        '汎用出力のデータ
        Dim hwDataOut As Short

        '初期化
        MC07_Result.Initialize()
        ' Toggles output bit 0: it reads the port, flips the bit and writes the word back, then
        ' reads again so the label shows what the port reports after the write.
        Label_Message_GenIO.Text = ""

        '汎用出力の現在の状態を取得
        If Not Mc07A.MC07_BPortIn(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        '汎用出力の状態を反転させる
        If (hwDataOut And 1) <> 0 Then
            ' &HE keeps bits 1 to 3 and clears bit 0 and every bit above 3, so &H5 becomes &H4.
            ' The Or branch sets bit 0 and keeps the rest, so &H4 becomes &H5.
            hwDataOut = hwDataOut And &HES
        Else
            hwDataOut = hwDataOut Or 1S
        End If

        '汎用出力ポートへの反転データの送出
        If Not Mc07A.MC07_BPortOut(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortOut() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ' This second read overwrites hwDataOut, so the label follows the port rather than the
        ' value just computed.
        If Not Mc07A.MC07_BPortIn(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        '出力ポート0LED点灯または消灯
        If (hwDataOut And 1) <> 0 Then
            '点灯
            Label_GenOut0.Text = "ON"
        Else
            '消灯
            Label_GenOut0.Text = "OFF"
        End If

    End Sub

    ''' <summary>
    ''' Same read, toggle, write and read-back sequence as Button_GenOut0_Click, on bit 1 (value 2).
    ''' </summary>
    Private Sub Button_GenOut1_Click(sender As Object, e As EventArgs) Handles Button_GenOut1.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        '汎用出力のデータ
        Dim hwDataOut As Short

        '初期化
        MC07_Result.Initialize()
        Label_Message_GenIO.Text = ""

        '汎用出力の現在の状態を取得
        If Not Mc07A.MC07_BPortIn(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        '汎用出力の状態を反転させる
        If (hwDataOut And 2) <> 0 Then
            ' &HD clears bit 1 and keeps bits 0, 2 and 3, so &H7 becomes &H5.
            hwDataOut = hwDataOut And &HDS
        Else
            hwDataOut = hwDataOut Or 2S
        End If

        '汎用出力ポートへの反転データの送出
        If Not Mc07A.MC07_BPortOut(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortOut() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        If Not Mc07A.MC07_BPortIn(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        '出力ポート1LED点灯または消灯
        If (hwDataOut And 2) <> 0 Then
            '点灯
            Label_GenOut1.Text = "ON"
        Else
            '消灯
            Label_GenOut1.Text = "OFF"
        End If

    End Sub

    ''' <summary>
    ''' Same sequence on bit 2 (value 4).
    ''' </summary>
    Private Sub Button_GenOut2_Click(sender As Object, e As EventArgs) Handles Button_GenOut2.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        '汎用出力のデータ
        Dim hwDataOut As Short

        '初期化
        MC07_Result.Initialize()
        Label_Message_GenIO.Text = ""

        '汎用出力の現在の状態を取得
        If Not Mc07A.MC07_BPortIn(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        '汎用出力の状態を反転させる
        If (hwDataOut And 4) <> 0 Then
            ' &HB clears bit 2 and keeps bits 0, 1 and 3, so &HF becomes &HB.
            hwDataOut = hwDataOut And &HBS
        Else
            hwDataOut = hwDataOut Or 4S
        End If

        '汎用出力ポートへの反転データの送出
        If Not Mc07A.MC07_BPortOut(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortOut() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        If Not Mc07A.MC07_BPortIn(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        '出力ポート2LED点灯または消灯
        If (hwDataOut And 4) <> 0 Then
            '点灯
            Label_GenOut2.Text = "ON"
        Else
            '消灯
            Label_GenOut2.Text = "OFF"
        End If

    End Sub

    ''' <summary>
    ''' Same sequence on bit 3 (value 8).
    ''' </summary>
    Private Sub Button_GenOut3_Click(sender As Object, e As EventArgs) Handles Button_GenOut3.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        '汎用出力のデータ
        Dim hwDataOut As Short

        '初期化
        MC07_Result.Initialize()
        Label_Message_GenIO.Text = ""

        '汎用出力の現在の状態を取得
        If Not Mc07A.MC07_BPortIn(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        '汎用出力の状態を反転させる
        If (hwDataOut And 8) <> 0 Then
            ' &H7 clears bit 3 and keeps bits 0 to 2, so &HC becomes &H4.
            hwDataOut = hwDataOut And &H7S
        Else
            hwDataOut = hwDataOut Or 8S
        End If

        '汎用出力ポートへの反転データの送出
        If Not Mc07A.MC07_BPortOut(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortOut() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        If Not Mc07A.MC07_BPortIn(hOutPort1, hwDataOut, MC07_Result) Then
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        '出力ポート3LED点灯または消灯
        If (hwDataOut And 8) <> 0 Then
            '点灯
            Label_GenOut3.Text = "ON"
        Else
            '消灯
            Label_GenOut3.Text = "OFF"
        End If

    End Sub

    ''' <summary>
    ''' Reads the input port once and shows bits 0 to 3 as ON or OFF. Button_OpenGenIO_Click also
    ''' runs it through PerformClick.
    ''' </summary>
    Private Sub Button_ReadGenIn0_Click(sender As Object, e As EventArgs) Handles Button_ReadGenIn0.Click
        'インターフェース情報構造体
        Dim MC07_Result As Mc07A.MC07_S_RESULT
        '入力ポートのデータ
        Dim hwDataIn As Short

        '初期化
        MC07_Result.Initialize()
        Label_Message_GenIO.Text = ""

        '汎用入力データの読み込み
        If Not Mc07A.MC07_BPortIn(hInPort1, hwDataIn, MC07_Result) Then
            ' On failure the input labels keep their previous text.
            Label_Message_GenIO.Text = "It failed in MC07_BPortIn() : MC07_Result(1)=" & Str(MC07_Result.MC07_Result(1))
            Exit Sub
        End If

        ' Each test looks at one bit. For example, a read of &HA shows OFF, ON, OFF and ON for
        ' inputs 0 to 3.
        If (hwDataIn And 1) <> 0 Then
            '汎用入力ポート0LED点灯（白色点灯）
            Label_GenIn0.Text = "ON"
        Else
            '汎用入力ポート0LED消灯（黒色点灯）
            Label_GenIn0.Text = "OFF"
        End If
        If (hwDataIn And 2) <> 0 Then
            '汎用入力ポート1LED点灯（白色点灯）
            Label_GenIn1.Text = "ON"
        Else
            '汎用入力ポート1LED消灯（黒色点灯）
            Label_GenIn1.Text = "OFF"
        End If
        If (hwDataIn And 4) <> 0 Then
            '汎用入力ポート2LED点灯（白色点灯）
            Label_GenIn2.Text = "ON"
        Else
            '汎用入力ポート2LED消灯（黒色点灯）
            Label_GenIn2.Text = "OFF"
        End If
        If (hwDataIn And 8) <> 0 Then
            '汎用入力ポート3LED点灯（白色点灯）
            Label_GenIn3.Text = "ON"
        Else
            '汎用入力ポート3LED消灯（黒色点灯）
            Label_GenIn3.Text = "OFF"
        End If

    End Sub
End Class
