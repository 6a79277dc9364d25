<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Smp
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_End = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_Cw_Index = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button_Ccw_Index = New System.Windows.Forms.Button()
        Me.Button_Cw_Scan = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button_Ccw_Scan = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Demo = New System.Windows.Forms.Button()
        Me.Button_DataSet = New System.Windows.Forms.Button()
        Me.Button_ClrError = New System.Windows.Forms.Button()
        Me.Button_Rtn = New System.Windows.Forms.Button()
        Me.Button_SlowStop = New System.Windows.Forms.Button()
        Me.Button_Org = New System.Windows.Forms.Button()
        Me.Button_Reset = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Label_NowAddress = New System.Windows.Forms.Label()
        Me.Button_FastStop = New System.Windows.Forms.Button()
        Me.Label_Message = New System.Windows.Forms.Label()
        Me.Button_Open = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label_Message_GenIO = New System.Windows.Forms.Label()
        Me.Label_GenOut3 = New System.Windows.Forms.Label()
        Me.Label_GenOut2 = New System.Windows.Forms.Label()
        Me.Label_GenOut1 = New System.Windows.Forms.Label()
        Me.Label_GenOut0 = New System.Windows.Forms.Label()
        Me.Label_GenIn3 = New System.Windows.Forms.Label()
        Me.Label_GenIn2 = New System.Windows.Forms.Label()
        Me.Label_GenIn1 = New System.Windows.Forms.Label()
        Me.Label_GenIn0 = New System.Windows.Forms.Label()
        Me.Button_ReadGenIn0 = New System.Windows.Forms.Button()
        Me.Button_GenOut3 = New System.Windows.Forms.Button()
        Me.Button_GenOut2 = New System.Windows.Forms.Button()
        Me.Button_GenOut1 = New System.Windows.Forms.Button()
        Me.Button_GenOut0 = New System.Windows.Forms.Button()
        Me.Button_OpenGenIO = New System.Windows.Forms.Button()
        Me.Button_CloseGenIO = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_End
        '
        Me.Button_End.Location = New System.Drawing.Point(12, 12)
        Me.Button_End.Name = "Button_End"
        Me.Button_End.Size = New System.Drawing.Size(97, 25)
        Me.Button_End.TabIndex = 9
        Me.Button_End.Text = "End"
        Me.Button_End.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_Cw_Index)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Button_Ccw_Index)
        Me.GroupBox1.Controls.Add(Me.Button_Cw_Scan)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Button_Ccw_Scan)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button_Demo)
        Me.GroupBox1.Controls.Add(Me.Button_DataSet)
        Me.GroupBox1.Controls.Add(Me.Button_ClrError)
        Me.GroupBox1.Controls.Add(Me.Button_Rtn)
        Me.GroupBox1.Controls.Add(Me.Button_SlowStop)
        Me.GroupBox1.Controls.Add(Me.Button_Org)
        Me.GroupBox1.Controls.Add(Me.Button_Reset)
        Me.GroupBox1.Controls.Add(Me.Button_Close)
        Me.GroupBox1.Controls.Add(Me.Label_NowAddress)
        Me.GroupBox1.Controls.Add(Me.Button_FastStop)
        Me.GroupBox1.Controls.Add(Me.Label_Message)
        Me.GroupBox1.Controls.Add(Me.Button_Open)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 464)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        '
        'Button_Cw_Index
        '
        Me.Button_Cw_Index.Enabled = False
        Me.Button_Cw_Index.Location = New System.Drawing.Point(262, 263)
        Me.Button_Cw_Index.Name = "Button_Cw_Index"
        Me.Button_Cw_Index.Size = New System.Drawing.Size(25, 25)
        Me.Button_Cw_Index.TabIndex = 5
        Me.Button_Cw_Index.Text = "+"
        Me.Button_Cw_Index.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(24, 336)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Clear Error"
        '
        'Button_Ccw_Index
        '
        Me.Button_Ccw_Index.Enabled = False
        Me.Button_Ccw_Index.Location = New System.Drawing.Point(96, 263)
        Me.Button_Ccw_Index.Name = "Button_Ccw_Index"
        Me.Button_Ccw_Index.Size = New System.Drawing.Size(25, 25)
        Me.Button_Ccw_Index.TabIndex = 6
        Me.Button_Ccw_Index.Text = "-"
        Me.Button_Ccw_Index.UseVisualStyleBackColor = False
        '
        'Button_Cw_Scan
        '
        Me.Button_Cw_Scan.Enabled = False
        Me.Button_Cw_Scan.Location = New System.Drawing.Point(262, 167)
        Me.Button_Cw_Scan.Name = "Button_Cw_Scan"
        Me.Button_Cw_Scan.Size = New System.Drawing.Size(25, 25)
        Me.Button_Cw_Scan.TabIndex = 1
        Me.Button_Cw_Scan.Text = "+"
        Me.Button_Cw_Scan.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 303)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Demo"
        '
        'Button_Ccw_Scan
        '
        Me.Button_Ccw_Scan.Enabled = False
        Me.Button_Ccw_Scan.Location = New System.Drawing.Point(96, 167)
        Me.Button_Ccw_Scan.Name = "Button_Ccw_Scan"
        Me.Button_Ccw_Scan.Size = New System.Drawing.Size(25, 25)
        Me.Button_Ccw_Scan.TabIndex = 2
        Me.Button_Ccw_Scan.Text = "-"
        Me.Button_Ccw_Scan.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 271)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Index Drive"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 239)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Rtn Drive"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Org Drive"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Scan Drive"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Data Set"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Reset"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(83, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(213, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "X"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button_Demo
        '
        Me.Button_Demo.Enabled = False
        Me.Button_Demo.Location = New System.Drawing.Point(179, 297)
        Me.Button_Demo.Name = "Button_Demo"
        Me.Button_Demo.Size = New System.Drawing.Size(25, 25)
        Me.Button_Demo.TabIndex = 20
        Me.Button_Demo.UseVisualStyleBackColor = False
        '
        'Button_DataSet
        '
        Me.Button_DataSet.Enabled = False
        Me.Button_DataSet.Location = New System.Drawing.Point(179, 134)
        Me.Button_DataSet.Name = "Button_DataSet"
        Me.Button_DataSet.Size = New System.Drawing.Size(25, 25)
        Me.Button_DataSet.TabIndex = 0
        Me.Button_DataSet.UseVisualStyleBackColor = False
        '
        'Button_ClrError
        '
        Me.Button_ClrError.Enabled = False
        Me.Button_ClrError.Location = New System.Drawing.Point(179, 330)
        Me.Button_ClrError.Name = "Button_ClrError"
        Me.Button_ClrError.Size = New System.Drawing.Size(25, 25)
        Me.Button_ClrError.TabIndex = 22
        Me.Button_ClrError.UseVisualStyleBackColor = False
        '
        'Button_Rtn
        '
        Me.Button_Rtn.Enabled = False
        Me.Button_Rtn.Location = New System.Drawing.Point(179, 231)
        Me.Button_Rtn.Name = "Button_Rtn"
        Me.Button_Rtn.Size = New System.Drawing.Size(25, 25)
        Me.Button_Rtn.TabIndex = 4
        Me.Button_Rtn.UseVisualStyleBackColor = False
        '
        'Button_SlowStop
        '
        Me.Button_SlowStop.Enabled = False
        Me.Button_SlowStop.Location = New System.Drawing.Point(96, 70)
        Me.Button_SlowStop.Name = "Button_SlowStop"
        Me.Button_SlowStop.Size = New System.Drawing.Size(65, 25)
        Me.Button_SlowStop.TabIndex = 24
        Me.Button_SlowStop.Text = "Slow Stop"
        Me.Button_SlowStop.UseVisualStyleBackColor = False
        '
        'Button_Org
        '
        Me.Button_Org.Enabled = False
        Me.Button_Org.Location = New System.Drawing.Point(179, 200)
        Me.Button_Org.Name = "Button_Org"
        Me.Button_Org.Size = New System.Drawing.Size(25, 25)
        Me.Button_Org.TabIndex = 3
        Me.Button_Org.UseVisualStyleBackColor = False
        '
        'Button_Reset
        '
        Me.Button_Reset.Enabled = False
        Me.Button_Reset.Location = New System.Drawing.Point(179, 103)
        Me.Button_Reset.Name = "Button_Reset"
        Me.Button_Reset.Size = New System.Drawing.Size(25, 25)
        Me.Button_Reset.TabIndex = 7
        Me.Button_Reset.UseVisualStyleBackColor = False
        '
        'Button_Close
        '
        Me.Button_Close.Enabled = False
        Me.Button_Close.Location = New System.Drawing.Point(313, 53)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(84, 25)
        Me.Button_Close.TabIndex = 11
        Me.Button_Close.Text = "Close"
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Label_NowAddress
        '
        Me.Label_NowAddress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_NowAddress.Location = New System.Drawing.Point(83, 40)
        Me.Label_NowAddress.Name = "Label_NowAddress"
        Me.Label_NowAddress.Size = New System.Drawing.Size(213, 17)
        Me.Label_NowAddress.TabIndex = 18
        Me.Label_NowAddress.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button_FastStop
        '
        Me.Button_FastStop.Enabled = False
        Me.Button_FastStop.Location = New System.Drawing.Point(231, 70)
        Me.Button_FastStop.Name = "Button_FastStop"
        Me.Button_FastStop.Size = New System.Drawing.Size(65, 25)
        Me.Button_FastStop.TabIndex = 8
        Me.Button_FastStop.Text = "Fast Stop"
        Me.Button_FastStop.UseVisualStyleBackColor = False
        '
        'Label_Message
        '
        Me.Label_Message.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Message.Location = New System.Drawing.Point(26, 380)
        Me.Label_Message.Name = "Label_Message"
        Me.Label_Message.Size = New System.Drawing.Size(371, 60)
        Me.Label_Message.TabIndex = 19
        Me.Label_Message.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button_Open
        '
        Me.Button_Open.Location = New System.Drawing.Point(313, 22)
        Me.Button_Open.Name = "Button_Open"
        Me.Button_Open.Size = New System.Drawing.Size(84, 25)
        Me.Button_Open.TabIndex = 10
        Me.Button_Open.Text = "Open"
        Me.Button_Open.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label_Message_GenIO)
        Me.GroupBox3.Controls.Add(Me.Label_GenOut3)
        Me.GroupBox3.Controls.Add(Me.Label_GenOut2)
        Me.GroupBox3.Controls.Add(Me.Label_GenOut1)
        Me.GroupBox3.Controls.Add(Me.Label_GenOut0)
        Me.GroupBox3.Controls.Add(Me.Label_GenIn3)
        Me.GroupBox3.Controls.Add(Me.Label_GenIn2)
        Me.GroupBox3.Controls.Add(Me.Label_GenIn1)
        Me.GroupBox3.Controls.Add(Me.Label_GenIn0)
        Me.GroupBox3.Controls.Add(Me.Button_ReadGenIn0)
        Me.GroupBox3.Controls.Add(Me.Button_GenOut3)
        Me.GroupBox3.Controls.Add(Me.Button_GenOut2)
        Me.GroupBox3.Controls.Add(Me.Button_GenOut1)
        Me.GroupBox3.Controls.Add(Me.Button_GenOut0)
        Me.GroupBox3.Controls.Add(Me.Button_OpenGenIO)
        Me.GroupBox3.Controls.Add(Me.Button_CloseGenIO)
        Me.GroupBox3.Location = New System.Drawing.Point(428, 43)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(375, 232)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(208, 114)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 12)
        Me.Label19.TabIndex = 66
        Me.Label19.Text = "IN03"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(158, 114)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 12)
        Me.Label24.TabIndex = 62
        Me.Label24.Text = "IN02"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(107, 114)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 12)
        Me.Label20.TabIndex = 64
        Me.Label20.Text = "IN01"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(58, 114)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(47, 12)
        Me.Label28.TabIndex = 60
        Me.Label28.Text = "IN00"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(6, 110)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(47, 16)
        Me.Label38.TabIndex = 47
        Me.Label38.Text = "Input"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 12)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Output"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(208, 41)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 12)
        Me.Label13.TabIndex = 72
        Me.Label13.Text = "OUT03"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(158, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "OUT02"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(107, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 12)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = "OUT01"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(58, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 12)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "OUT00"
        '
        'Label_Message_GenIO
        '
        Me.Label_Message_GenIO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Message_GenIO.Location = New System.Drawing.Point(10, 181)
        Me.Label_Message_GenIO.Name = "Label_Message_GenIO"
        Me.Label_Message_GenIO.Size = New System.Drawing.Size(344, 44)
        Me.Label_Message_GenIO.TabIndex = 68
        Me.Label_Message_GenIO.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_GenOut3
        '
        Me.Label_GenOut3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GenOut3.Location = New System.Drawing.Point(210, 84)
        Me.Label_GenOut3.Name = "Label_GenOut3"
        Me.Label_GenOut3.Size = New System.Drawing.Size(33, 19)
        Me.Label_GenOut3.TabIndex = 59
        '
        'Label_GenOut2
        '
        Me.Label_GenOut2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GenOut2.Location = New System.Drawing.Point(160, 84)
        Me.Label_GenOut2.Name = "Label_GenOut2"
        Me.Label_GenOut2.Size = New System.Drawing.Size(33, 19)
        Me.Label_GenOut2.TabIndex = 53
        '
        'Label_GenOut1
        '
        Me.Label_GenOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GenOut1.Location = New System.Drawing.Point(109, 84)
        Me.Label_GenOut1.Name = "Label_GenOut1"
        Me.Label_GenOut1.Size = New System.Drawing.Size(33, 19)
        Me.Label_GenOut1.TabIndex = 56
        '
        'Label_GenOut0
        '
        Me.Label_GenOut0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GenOut0.Location = New System.Drawing.Point(60, 84)
        Me.Label_GenOut0.Name = "Label_GenOut0"
        Me.Label_GenOut0.Size = New System.Drawing.Size(33, 19)
        Me.Label_GenOut0.TabIndex = 50
        '
        'Label_GenIn3
        '
        Me.Label_GenIn3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GenIn3.Location = New System.Drawing.Point(210, 136)
        Me.Label_GenIn3.Name = "Label_GenIn3"
        Me.Label_GenIn3.Size = New System.Drawing.Size(33, 19)
        Me.Label_GenIn3.TabIndex = 67
        '
        'Label_GenIn2
        '
        Me.Label_GenIn2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GenIn2.Location = New System.Drawing.Point(160, 136)
        Me.Label_GenIn2.Name = "Label_GenIn2"
        Me.Label_GenIn2.Size = New System.Drawing.Size(33, 19)
        Me.Label_GenIn2.TabIndex = 70
        '
        'Label_GenIn1
        '
        Me.Label_GenIn1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GenIn1.Location = New System.Drawing.Point(109, 136)
        Me.Label_GenIn1.Name = "Label_GenIn1"
        Me.Label_GenIn1.Size = New System.Drawing.Size(33, 19)
        Me.Label_GenIn1.TabIndex = 65
        '
        'Label_GenIn0
        '
        Me.Label_GenIn0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GenIn0.Location = New System.Drawing.Point(60, 136)
        Me.Label_GenIn0.Name = "Label_GenIn0"
        Me.Label_GenIn0.Size = New System.Drawing.Size(33, 19)
        Me.Label_GenIn0.TabIndex = 61
        '
        'Button_ReadGenIn0
        '
        Me.Button_ReadGenIn0.Enabled = False
        Me.Button_ReadGenIn0.Location = New System.Drawing.Point(6, 136)
        Me.Button_ReadGenIn0.Name = "Button_ReadGenIn0"
        Me.Button_ReadGenIn0.Size = New System.Drawing.Size(47, 25)
        Me.Button_ReadGenIn0.TabIndex = 69
        Me.Button_ReadGenIn0.Text = "Read"
        Me.Button_ReadGenIn0.UseVisualStyleBackColor = False
        '
        'Button_GenOut3
        '
        Me.Button_GenOut3.Enabled = False
        Me.Button_GenOut3.Location = New System.Drawing.Point(209, 56)
        Me.Button_GenOut3.Name = "Button_GenOut3"
        Me.Button_GenOut3.Size = New System.Drawing.Size(34, 20)
        Me.Button_GenOut3.TabIndex = 57
        Me.Button_GenOut3.UseVisualStyleBackColor = False
        '
        'Button_GenOut2
        '
        Me.Button_GenOut2.Enabled = False
        Me.Button_GenOut2.Location = New System.Drawing.Point(159, 56)
        Me.Button_GenOut2.Name = "Button_GenOut2"
        Me.Button_GenOut2.Size = New System.Drawing.Size(34, 20)
        Me.Button_GenOut2.TabIndex = 51
        Me.Button_GenOut2.UseVisualStyleBackColor = False
        '
        'Button_GenOut1
        '
        Me.Button_GenOut1.Enabled = False
        Me.Button_GenOut1.Location = New System.Drawing.Point(108, 56)
        Me.Button_GenOut1.Name = "Button_GenOut1"
        Me.Button_GenOut1.Size = New System.Drawing.Size(34, 20)
        Me.Button_GenOut1.TabIndex = 54
        Me.Button_GenOut1.UseVisualStyleBackColor = False
        '
        'Button_GenOut0
        '
        Me.Button_GenOut0.Enabled = False
        Me.Button_GenOut0.Location = New System.Drawing.Point(59, 56)
        Me.Button_GenOut0.Name = "Button_GenOut0"
        Me.Button_GenOut0.Size = New System.Drawing.Size(34, 20)
        Me.Button_GenOut0.TabIndex = 35
        Me.Button_GenOut0.UseVisualStyleBackColor = False
        '
        'Button_OpenGenIO
        '
        Me.Button_OpenGenIO.Enabled = False
        Me.Button_OpenGenIO.Location = New System.Drawing.Point(255, 25)
        Me.Button_OpenGenIO.Name = "Button_OpenGenIO"
        Me.Button_OpenGenIO.Size = New System.Drawing.Size(119, 35)
        Me.Button_OpenGenIO.TabIndex = 33
        Me.Button_OpenGenIO.Text = "Open" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "General-purpose IO"
        Me.Button_OpenGenIO.UseVisualStyleBackColor = False
        '
        'Button_CloseGenIO
        '
        Me.Button_CloseGenIO.Enabled = False
        Me.Button_CloseGenIO.Location = New System.Drawing.Point(255, 72)
        Me.Button_CloseGenIO.Name = "Button_CloseGenIO"
        Me.Button_CloseGenIO.Size = New System.Drawing.Size(119, 35)
        Me.Button_CloseGenIO.TabIndex = 34
        Me.Button_CloseGenIO.Text = "Close" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "General-purpose IO"
        Me.Button_CloseGenIO.UseVisualStyleBackColor = False
        '
        'Smp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(811, 515)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_End)
        Me.Name = "Smp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MPL-31 Sample Program"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Button_End As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Public WithEvents Button_Ccw_Index As Button
    Public WithEvents Button_Ccw_Scan As Button
    Public WithEvents Button_Cw_Scan As Button
    Public WithEvents Button_Cw_Index As Button
    Public WithEvents Button_CloseGenIO As Button
    Public WithEvents Button_OpenGenIO As Button
    Public WithEvents Button_ClrError As Button
    Public WithEvents Button_FastStop As Button
    Public WithEvents Button_GenOut0 As Button
    Public WithEvents Button_GenOut1 As Button
    Public WithEvents Button_GenOut2 As Button
    Public WithEvents Button_GenOut3 As Button
    Public WithEvents Button_Open As Button
    Public WithEvents Button_Org As Button
    Public WithEvents Button_ReadGenIn0 As Button
    Public WithEvents Button_Reset As Button
    Public WithEvents Button_Rtn As Button
    Public WithEvents Button_SlowStop As Button
    Public WithEvents Button_Close As Button
    Public WithEvents Label_NowAddress As Label
    Public WithEvents Label_Message As Label
    Public WithEvents Label_Message_GenIO As Label
    Friend WithEvents Label_GenOut3 As Label
    Friend WithEvents Label_GenOut2 As Label
    Friend WithEvents Label_GenOut1 As Label
    Friend WithEvents Label_GenOut0 As Label
    Friend WithEvents Label_GenIn3 As Label
    Friend WithEvents Label_GenIn2 As Label
    Friend WithEvents Label_GenIn1 As Label
    Friend WithEvents Label_GenIn0 As Label
    Public WithEvents Button_DataSet As Button
    Public WithEvents Label9 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label1 As Label
    Public WithEvents Button_Demo As Button
    Public WithEvents Label19 As Label
    Public WithEvents Label24 As Label
    Public WithEvents Label20 As Label
    Public WithEvents Label28 As Label
    Public WithEvents Label38 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label10 As Label
End Class
