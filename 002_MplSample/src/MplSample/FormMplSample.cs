/*
 * Drives one motion axis and a small general-purpose I/O port from a WinForms window, calling the
 * static MC07 wrapper with handles kept in static fields. Opening the device stores hDev, which
 * every drive, status and position call then reuses; opening the I/O group stores an input and an
 * output port handle. Each drive click runs CheckStatus1 to wait for the command channel and
 * reject a latched error, then sends a command or writes a register, and Ready_Wait polls the busy
 * bit while pumping messages, turning the final status into a stop code that Stop_Display prints.
 * Which buttons are enabled tracks what is open, and closing the window closes all three handles.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MplSample
{
	/// <summary>
	/// The form keeps the device handle hDev and the two port handles as static fields. BOpen and
	/// BPortOpen write them; BClose and BPortClose do not reset them. So the handlers depend on
	/// which buttons are enabled, not on these values, to know whether the device or ports are
	/// open.
	/// </summary>
	public class FormMplSample : System.Windows.Forms.Form
	{
		//デバイスハンドル
		private static uint hDev;
		//IN/OUT用ポートハンドル
		private static uint hInPort1;
		/// <summary>
		/// Output-port handle, opened with mode 256. The GenOut handlers read it back with BPortIn
		/// before each write so that only one bit changes. hInPort1, opened with mode 0, serves
		/// only the Read button.
		/// </summary>
		private static uint hOutPort1;
		private System.Windows.Forms.Button button_End;
		internal System.Windows.Forms.GroupBox GroupBox1;
		public System.Windows.Forms.Button button_Close;
		public System.Windows.Forms.Button button_Open;
		public System.Windows.Forms.Label label_NowAddress;
		public System.Windows.Forms.Label Label9;
		public System.Windows.Forms.Button button_SlowStop;
		public System.Windows.Forms.Button button_FastStop;
		public System.Windows.Forms.Button button_DataSet;
		public System.Windows.Forms.Button button_Reset;
		public System.Windows.Forms.Label Label2;
		public System.Windows.Forms.Label Label11;
		public System.Windows.Forms.Label Label12;
		public System.Windows.Forms.Label Label13;
		public System.Windows.Forms.Label Label14;
		public System.Windows.Forms.Label Label15;
		public System.Windows.Forms.Label Label16;
		public System.Windows.Forms.Label Label1;
		public System.Windows.Forms.Button button_Org;
		public System.Windows.Forms.Button button_Demo;
		public System.Windows.Forms.Button button_Rtn;
		public System.Windows.Forms.Button button_ClrError;
		public System.Windows.Forms.Button button_Ccw_Scan;
		public System.Windows.Forms.Button button_Ccw_Index;
		public System.Windows.Forms.Button button_Cw_Scan;
		public System.Windows.Forms.Button button_Cw_Index;
		public System.Windows.Forms.Label label_Message;
		internal System.Windows.Forms.GroupBox groupBox3;
		public System.Windows.Forms.Button button_OpenGenIO;
		public System.Windows.Forms.Button button_GenOut1;
		public System.Windows.Forms.Button button_GenOut0;
		public System.Windows.Forms.Label label10;
		public System.Windows.Forms.Label label20;
		public System.Windows.Forms.Label label24;
		public System.Windows.Forms.Label label28;
		public System.Windows.Forms.Label label30;
		public System.Windows.Forms.Label label32;
		public System.Windows.Forms.Label label34;
		public System.Windows.Forms.Label label37;
		public System.Windows.Forms.Label label38;
		public System.Windows.Forms.Label label36;
		public System.Windows.Forms.Button button_CloseGenIO;
		public System.Windows.Forms.Button button_GenOut2;
		public System.Windows.Forms.Button button_GenOut3;
		public System.Windows.Forms.Label label_GenIn0;
		public System.Windows.Forms.Label label_GenOut3;
		public System.Windows.Forms.Label label_GenOut2;
		public System.Windows.Forms.Label label_GenOut1;
		public System.Windows.Forms.Label label_GenOut0;
		public System.Windows.Forms.Label label_Message_GenIO;
		public System.Windows.Forms.Label label_GenIn3;
		public System.Windows.Forms.Label label_GenIn2;
		public System.Windows.Forms.Label label_GenIn1;
		public System.Windows.Forms.Button button_ReadGenIn0;
		/// <summary>
		/// Nothing in this class assigns it, so the null check in Dispose skips it.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		public FormMplSample()
		{
			//
			//この呼び出しは、Windows Form デザイナで必要です。
			//
			InitializeComponent();

		}

		/// <summary>
		/// アプリケーションのメイン エントリ ポイントです。
		/// </summary>
		[STAThread]
		static void Main()
		{
			// Blocks in the message loop until the window closes or End calls Application.Exit.
			// FormMplSample_Load runs first and sets the starting button states.
			Application.Run(new FormMplSample());
		}

		/// <summary>
		/// Opens the device with BOpen, passing both zero arguments straight through. On failure
		/// only the message label changes, showing element 1 of the result array as every failure
		/// message in this form does. On success the motion buttons are enabled and End is
		/// disabled, so ending with End requires Close first. The position is then read once to
		/// fill the position label.
		/// </summary>
		private void button_Open_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			label_Message.Text = "";

			//デバイスのオープン
			if (!WELDAREX.MC07.BOpen(0, 0, ref hDev, ref S_MC07_Result)) {
				label_Message.Text = "It failed in MC07_BOpen() " +
					": MC07_Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}
			else {
				button_Open.Enabled = false;
				button_Close.Enabled = true;
				button_End.Enabled = false;
				//リセット・停止ボタンは有効に
				button_Reset.Enabled = true;
				button_FastStop.Enabled = true;
				button_SlowStop.Enabled = true;
				//ドライブボタンは有効に
				button_DataSet.Enabled = true;
				button_Ccw_Scan.Enabled = true;
				button_Cw_Scan.Enabled = true;
				button_Org.Enabled = true;
				button_Rtn.Enabled = true;
				button_Ccw_Index.Enabled = true;
				button_Cw_Index.Enabled = true;
				button_Demo.Enabled = true;
				button_ClrError.Enabled = true;
				//現在位置を取る
				Now_Address_Display(hDev);
			}
		
		}

		/// <summary>
		/// Mirrors Open. After a successful BClose every button that needs hDev is disabled and End
		/// is enabled again. On failure the buttons keep their state, so the user can try Close
		/// again.
		/// </summary>
		private void button_Close_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			label_Message.Text = "";

			//デバイスのクローズ
			if (!WELDAREX.MC07.BClose(hDev, ref S_MC07_Result)) {
				label_Message.Text = "It failed in MC07_BClose() " +
					": MC07_Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}
			else {
				button_Open.Enabled = true;
				button_Close.Enabled = false;
				button_End.Enabled = true;
				//リセットボタンは無効に
				button_Reset.Enabled = false;
				//停止ボタンは無効に
				button_FastStop.Enabled = false;
				button_SlowStop.Enabled = false;
				//ドライブボタンは無効に
				button_DataSet.Enabled = false;
				button_Ccw_Scan.Enabled = false;
				button_Cw_Scan.Enabled = false;
				button_Org.Enabled = false;
				button_Rtn.Enabled = false;
				button_Ccw_Index.Enabled = false;
				button_Cw_Index.Enabled = false;
				button_Demo.Enabled = false;
				button_ClrError.Enabled = false;
				label_NowAddress.Text = "Please open the device.";
			}
		
		}

		/// <summary>
		/// End is enabled exactly when Open is (set by Load, Open and Close), so this exit is
		/// reachable only while the device is closed.
		/// </summary>
		private void button_End_Click(object sender, System.EventArgs e)
		{
			Application.Exit();

		}

		/// <summary>
		/// Writes 0 to register 0x80 through LWDrive. Unlike the drive handlers it skips
		/// CheckStatus1, so a latched error does not block it. Demo writes the same register to
		/// clear the address before indexing. After success the position is read again so the label
		/// shows the result.
		/// </summary>
		private void button_Reset_Click(object sender, System.EventArgs e)
		{
			uint ud_WData = 0;
			ushort us_Address = 0;
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			label_Message.Text = "";

			//リセットビットON
			us_Address = 0x80; //128
			ud_WData = 0;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07_LWDrive(H'" + us_Address.ToString("X") + ") " +
									": MC07_Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}
			else
			{
				//現在位置の表示
				Now_Address_Display(hDev);
			}
		
		}

		/// <summary>
		/// Sends drive command 0xFF with no status check and no wait. button_Disable never disables
		/// this button, and Ready_Wait calls DoEvents, so this click can run while another handler
		/// is still waiting for a drive. That waiting handler then reports how the drive ended.
		/// </summary>
		private void button_FastStop_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_CommandCode = 0;

			us_CommandCode = 0xFF;//255
			if(WELDAREX.MC07.BWDriveCommand(hDev, ref us_CommandCode, ref S_MC07_Result) == false)
			{
				label_Message.Text = "It failed in MC07_BWDriveCommand(H'" + us_CommandCode.ToString("X") + ") " +
					": MC07_Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
		
		}

		/// <summary>
		/// Same as Fast Stop but with command 0xFE. Like Fast Stop it does not clear label_Message,
		/// so the text of the running drive stays until that drive's Stop_Display replaces it.
		/// </summary>
		private void button_SlowStop_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_CommandCode = 0;

			us_CommandCode = 0xFE;//254
			if(WELDAREX.MC07.BWDriveCommand(hDev, ref us_CommandCode, ref S_MC07_Result) == false)
			{
				label_Message.Text = "It failed in MC07_BWDriveCommand(H'" + us_CommandCode.ToString("X") + ") " +
					": MC07_Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
		
		}

		/// <summary>
		/// Loads the drive parameters as a chain of writes, each preceded by CheckStatus1 so that a
		/// write is attempted only when the channel is free and no error is latched. The first
		/// failure posts its message and returns, so the earlier writes stay applied and the later
		/// ones are skipped. The values are written exactly as given and are not computed here.
		/// </summary>
		private void button_DataSet_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_Address = 0;
			uint ud_WData = 0;
			label_Message.Text = "";

			//駆動MOD工程(速度ベースを25000Hz * 0.2sec = 5000Hz)
			if (!CheckStatus1(hDev)) return;
			us_Address = 0x5;		//5
			ud_WData = 5000;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
			//加速初速度(1000Hz)
			if (!CheckStatus1(hDev)) return;
			us_Address = 0xC;		//12
			ud_WData = 1000;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
			//最高速度(SCM=800Hz)
			if (!CheckStatus1(hDev)) return;
			us_Address = 0x6;		//6
			ud_WData = 201608;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
			//戻し量(SCM 1000)
			if (!CheckStatus1(hDev)) return;
			us_Address = 0x7;		//7
			ud_WData = 65537000;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
			//回転数(SCM)
			if (!CheckStatus1(hDev)) return;
			us_Address = 0x8;		//8
			ud_WData = 13107400;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
			//原点検出センサスペック
			if (!CheckStatus1(hDev)) return;
			// The origin sensor spec and the margin pulse count go through dedicated wrapper calls
			// rather than LWDrive register numbers, but they use the same status gate.
			if(WELDAREX.MC07.SetOrgSpec(hDev, 0x8000, ref S_MC07_Result) == false)
			{
				label_Message.Text = "It failed in MC07.SetOrgSpec()" +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
			//原点検出信号限界パルス数
			if (!CheckStatus1(hDev)) return;
			if(WELDAREX.MC07.SetOrgMarginPulse(hDev, 5, ref S_MC07_Result) == false)
			{
				label_Message.Text = "It failed in MC07.SetOrgMarginPulse()" +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}

			// Reached only when all seven writes have passed their status check and succeeded.
			label_Message.Text = "DATA SET Succeed";
		
		}

		/// <summary>
		/// Sends command 0x13, then the handler stays inside Ready_Wait until bit 0x1 of status 1
		/// clears. The drive buttons are disabled meanwhile, so no second drive can start from this
		/// form, and the form stays responsive only through the DoEvents in that loop.
		/// </summary>
		private void button_Ccw_Scan_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_CommandCode = 0;
			byte uc_StopCode = 0;
			label_Message.Text = "";

			//後退駆動(反時計回り)
			//ステータス１のエラー確認
			if (!CheckStatus1(hDev))
			{
				return;
			}
			//後退駆動コマンド送信
			us_CommandCode = 0x13;	//19
			if(!WELDAREX.MC07.BWDriveCommand(hDev, ref us_CommandCode, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.BWDriveCommand(H'" + us_CommandCode.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}
			else
			{
				//各ボタンを無効に
				button_Disable();
				//ドライブ終了待ち
				Ready_Wait(hDev, ref uc_StopCode, false);
				//STOP CODE
				Stop_Display(uc_StopCode);
				//各ボタンをに有効にする
				button_Enable();
			}
		
		}

		/// <summary>
		/// Same sequence as the counter-clockwise scan, with command 0x12 in place of 0x13.
		/// </summary>
		private void button_Cw_Scan_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_CommandCode = 0;
			byte uc_StopCode = 0;
			label_Message.Text = "";

			//正駆動(時計回り)
			//ステータス１のエラー確認
			if (!CheckStatus1(hDev))
			{
				return;
			}
			//正駆動コマンド送信
			us_CommandCode = 0x12;	//18
			if(!WELDAREX.MC07.BWDriveCommand(hDev, ref us_CommandCode, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.BWDriveCommand(H'" + us_CommandCode.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}
			else
			{
				//各ボタンを無効に
				button_Disable();
				//ドライブ終了待ち
				Ready_Wait(hDev, ref uc_StopCode, false);
				//STOP CODE
				Stop_Display(uc_StopCode);
				//各ボタンをに有効にする
				button_Enable();
			}
		}

		/// <summary>
		/// Starts the origin return with Org in mode 0x03 and waits with OriginDriveFlag true.
		/// Ready_Wait then reads the origin status, which can yield codes 4 to 6 (sensor,
		/// error-pulse and address errors). Normal drives never produce those codes.
		/// </summary>
		private void button_Org_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			byte uc_StopCode = 0;
			label_Message.Text = "";

			//原点復帰
			//ステータス１のエラー確認
			if (!CheckStatus1(hDev))
			{
				return ;
			}

			//原点復帰駆動開始
			if(!WELDAREX.MC07.Org(hDev, 0x03, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.Org() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}
			else
			{
				//各ボタンを無効に
				button_Disable();
				//ドライブ終了待ち
				Ready_Wait(hDev, ref uc_StopCode, true);
				//STOP CODE
				Stop_Display(uc_StopCode);
				//各ボタンをに有効にする
				button_Enable();
			}
		}

		/// <summary>
		/// Writes destination 0 to register 0x15 and sends no separate drive command. The handler
		/// treats the write as starting the drive, since it goes straight to Ready_Wait with the
		/// buttons disabled.
		/// </summary>
		private void button_Rtn_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			byte uc_StopCode = 0;
			ushort us_Address = 0;
			uint ud_WData = 0;
			label_Message.Text = "";

			//原点復帰
			//ステータス１のエラー確認
			if (!CheckStatus1(hDev))
			{
				return ;
			}
			//WAR_POS(RTN用デスティネーション)厳密には、RTN用は目標値＋１０００で原点復帰
			us_Address = 0x15;		//21
			ud_WData = 0;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}
			else
			{
						
				//各ボタンを無効に
				button_Disable();
				//ドライブ終了待ち
				Ready_Wait(hDev, ref uc_StopCode, false);
				//STOP CODE
				Stop_Display(uc_StopCode);
				//各ボタンをに有効にする
				button_Enable();
			}
		}

		/// <summary>
		/// Writes -3000 to register 0x14. Unsigned32 carries the negative int through the uint
		/// parameter that LWDrive takes. As with Rtn, the write is followed directly by the wait.
		/// </summary>
		private void button_Ccw_Index_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			byte uc_StopCode = 0;
			ushort us_Address = 0;
			uint ud_WData = 0;
			label_Message.Text = "";

			//負方向にインデックス駆動は(-3000)パルス
			//ステータス１のエラー確認
			if (!CheckStatus1(hDev))
			{
				return;
			}
			us_Address = 0x14;	//INDEX_POS デスティネーション
			ud_WData = WELDAREX.MC07.Unsigned32(-3000);
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}
			else
			{
				button_Disable();
				Ready_Wait(hDev, ref uc_StopCode, false);
				Stop_Display(uc_StopCode);
				button_Enable();
			}
		}

		/// <summary>
		/// Positive counterpart of the minus index button. 3000 fits a uint as is, so no conversion
		/// is made before the write.
		/// </summary>
		private void button_Cw_Index_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			byte uc_StopCode = 0;
			ushort us_Address = 0;
			uint ud_WData = 0;
			label_Message.Text = "";

			//正方向にインデックス駆動は(+3000)パルス
			//ステータス１のエラー確認
			if (!CheckStatus1(hDev))
			{
				return ;
			}
			us_Address = 0x14;	//INDEX_POS デスティネーション
			ud_WData = 3000;			//3000パルス
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}
			else
			{
				button_Disable();
				Ready_Wait(hDev, ref uc_StopCode, false);
				Stop_Display(uc_StopCode);
				button_Enable();
			}
		
		}

		/// <summary>
		/// Runs a fixed sequence: origin return, clear the address through register 0x80, four
		/// index writes of 4000, then 30000 and finally 0 written to register 0x15, waiting after
		/// each. The buttons are disabled before the first status check, unlike the single-drive
		/// handlers. Every early return calls button_Enable first, so no exit path leaves the form
		/// locked.
		/// </summary>
		private void button_Demo_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort i;
			byte uc_StopCode = 0;
			label_Message.Text = "";

			//原点復帰
			button_Disable();
			//ステータス１のエラー確認
			if (!CheckStatus1(hDev))
			{
				button_Enable();
				return;
			}
			//原点復帰駆動
			if(!WELDAREX.MC07.Org(hDev, 0x03, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.Org() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				button_Enable();
				return;
			}
			Ready_Wait(hDev, ref uc_StopCode, true);
			// Unlike the single-drive handlers, Demo inspects the code itself. 0 continues; any
			// other value stops the demo and shows the reason, including 7 from a failed status
			// read.
			if (uc_StopCode != 0)
			{
				Stop_Display(uc_StopCode);
				button_Enable();
				return;
			}

			//Clear Address
			ushort us_Address = 0x80;
			uint ud_WData = 0;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				button_Enable();
				return;
			}

			//正方向インデックス駆動を４回
			for (i = 0; i < 4; i++)
			{
				// Checked on each of the four passes, because the previous index move must have
				// ended without a latched error before the next target is written.
				if (!CheckStatus1(hDev))
				{
					button_Enable();
					return;
				}
				//正方向インデックス駆動
				us_Address = 0x14;		//INDEX_POS デスティネーション
				ud_WData = 4000;		//4000パルス(1回転)
				if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
				{
					label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
					button_Enable();
					return;
				}
				Ready_Wait(hDev, ref uc_StopCode, false);
				if (uc_StopCode != 0)
				{
					Stop_Display(uc_StopCode);
					button_Enable();
					return;
				}
			}

			//ステータス１のエラー確認
			if (!CheckStatus1(hDev))
			{
				button_Enable();
				return ;
			}

			//WAR_POS(RTN用デスティネーション)
			us_Address = 0x15;		//21
			// After the loop, 30000 is written and waited on, and its stop code is checked before
			// 0 is written below.
			ud_WData = 30000;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				button_Enable();
				return;
			}
			Ready_Wait(hDev, ref uc_StopCode, false);
			if (uc_StopCode != 0)
			{
				Stop_Display(uc_StopCode);
				button_Enable();
				return;
			}
			//ステータス１のエラー確認
			if (!CheckStatus1(hDev))
			{
				button_Enable();
				return ;
			}
			//WAR_POS(RTN用デスティネーション)厳密には、RTN用は目標値＋１０００で原点復帰
			us_Address = 0x15;		//21
			ud_WData = 0;
			if (!WELDAREX.MC07.LWDrive(hDev, us_Address, ref ud_WData, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				button_Enable();
				return;
			}
			
			// The last code goes straight to Stop_Display, so a clean run ends with "Drive ended."
			Ready_Wait(hDev, ref uc_StopCode, false);
			Stop_Display(uc_StopCode);
			button_Enable();
		
		}

		/// <summary>
		/// Clears the error that CheckStatus1 reports through bit 0x10, which is the remedy its
		/// messages name. It skips CheckStatus1 because that check returns false while the bit is
		/// set. The success text overwrites any earlier error message.
		/// </summary>
		private void button_ClrError_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);

			//エラークリア
			if(!WELDAREX.MC07.ClrError(hDev, ref S_MC07_Result))
			{

				label_Message.Text = "It failed in MC07.ClrError() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
			label_Message.Text = "MC07.ClrError() succeed";
		}

		/// <summary>
		/// Sets the starting state: Open, End and the I/O Open button are usable, and everything
		/// else is disabled. InitializeComponent creates button_OpenGenIO disabled, so it is
		/// enabled only here.
		/// </summary>
		private void FormMplSample_Load(object sender, System.EventArgs e)
		{
			button_Open.Enabled = true;
			button_Close.Enabled = false;
			button_End.Enabled = true;
			button_Reset.Enabled = false;
			button_FastStop.Enabled = false;
			button_SlowStop.Enabled = false;
			button_DataSet.Enabled = false;
			button_Ccw_Scan.Enabled = false;
			button_Cw_Scan.Enabled = false;
			button_Org.Enabled = false;
			button_Rtn.Enabled = false;
			button_Ccw_Index.Enabled = false;
			button_Cw_Index.Enabled = false;
			button_Demo.Enabled = false;
			label_NowAddress.Text = "Please open the device.";

			label_Message_GenIO.Text = "Please open General-purpose IO.";

			// The embedded \r\n splits each I/O caption over two lines of the 36-pixel-high
			// buttons.
			button_OpenGenIO.Text = "Open \r\nGeneral-purpose IO";
			button_CloseGenIO.Text = "Close \r\nGeneral-purpose IO";
			button_OpenGenIO.Enabled = true;
			button_CloseGenIO.Enabled = false;
			button_ReadGenIn0.Enabled = false;
			button_GenOut0.Enabled = false;
			button_GenOut1.Enabled = false;
			button_GenOut2.Enabled = false;
			button_GenOut3.Enabled = false;
		
		}

		/// <summary>
		/// Closes the device and both ports every time, storing each result in status without
		/// checking it. A handle that was never opened or is already closed therefore does not hold
		/// up closing, and e.Cancel is never set.
		/// </summary>
		private void FormMplSample_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			bool status;

			status = WELDAREX.MC07.BClose(hDev, ref S_MC07_Result);
			status = WELDAREX.MC07.BPortClose(hInPort1, ref S_MC07_Result);
			status = WELDAREX.MC07.BPortClose(hOutPort1, ref S_MC07_Result);
		}

		/// <summary>
		/// Locks the reset, data, drive, demo, Close and Clear Error buttons while a drive runs.
		/// Open, End and both stop buttons are left alone, so Fast Stop and Slow Stop stay
		/// clickable during Ready_Wait.
		/// </summary>
		private void button_Disable()
		{
			//リセットボタンは無効に
			button_Reset.Enabled = false;
			//ドライブボタンは無効に
			button_DataSet.Enabled = false;
			button_Ccw_Scan.Enabled = false;
			button_Cw_Scan.Enabled = false;
			button_Org.Enabled = false;
			button_Rtn.Enabled = false;
			button_Ccw_Index.Enabled = false;
			button_Cw_Index.Enabled = false;
			button_Demo.Enabled = false;
			//クローズボタンは無効に
			button_Close.Enabled = false;
			//エラークリアボタンは無効に
			button_ClrError.Enabled = false;
		}

		/// <summary>
		/// Re-enables exactly the buttons that button_Disable locks. Callers run it after the drive
		/// has ended or after an early exit.
		/// </summary>
		private void button_Enable()
		{
			//リセットボタンは有効に
			button_Reset.Enabled = true;
			//ドライブボタンは有効に
			button_DataSet.Enabled = true;
			button_Ccw_Scan.Enabled = true;
			button_Cw_Scan.Enabled = true;
			button_Org.Enabled = true;
			button_Rtn.Enabled = true;
			button_Ccw_Index.Enabled = true;
			button_Cw_Index.Enabled = true;
			button_Demo.Enabled = true;
			//クローズボタンは有効に
			button_Close.Enabled = true;
			//エラークリアボタンは有効に
			button_ClrError.Enabled = true;
		}

		/// <summary>
		/// Polls status 1 until bit 0x1 clears, refreshing the position around
		/// Application.DoEvents. Once the loop ends, the last status value picks the stop code by
		/// priority. With OriginDriveFlag set, the origin status is read instead and checked for
		/// 0x8000, 0x4000 and 0x2000 (codes 6, 5, 4) before the shared tests 0x20, 0x40 and 0x80
		/// (codes 3, 2, 1). If none of these bits is set, the code is 0.
		/// </summary>
		private void Ready_Wait(uint hDevice, ref byte StopCode, Boolean OriginDriveFlag)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort	us_Status1 = 0;

			do{
				//現在位置の表示
				Now_Address_Display(hDevice);
				// Lets queued clicks, such as the stop buttons, run inside this loop before the
				// caller continues.
				Application.DoEvents();
				//現在位置の表示
				Now_Address_Display(hDevice);

				//ステータスリード
				if (!WELDAREX.MC07.BRStatus1(hDevice, ref us_Status1, ref S_MC07_Result))
				{
					label_Message.Text = "It failed in MC07.BRStatus1() " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
					// 7 is outside the status-derived codes, and Stop_Display leaves the failure
					// text in place for it.
					StopCode = 7;
					return;
				}
			}while( (us_Status1 & 0x1) != 0);
			//現在位置の表示
			Now_Address_Display(hDevice);

			// us_Status1 is overwritten here by the origin status, so the normal-drive bits are
			// not tested from status 1 on this path.
			if (OriginDriveFlag)
			{
				//原点復帰ステータスリード
				if (!WELDAREX.MC07.ReadOrgStatus(hDevice, ref us_Status1, ref S_MC07_Result))
				{
					label_Message.Text = "It failed in MC07.ReadOrgStatus() " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
					StopCode = 7;
				}else {
					// Example: an origin status of 0x2040 has 0x2000 and 0x40 set. 0x8000 and
					// 0x4000 are clear, so the 0x2000 test wins and the code is 4, not 2.
					if ((us_Status1 & 0x8000) != 0)
					{
						StopCode = 6;
					}else {
						if ((us_Status1 & 0x4000) != 0)
						{
							StopCode = 5;
						}else {
							if ((us_Status1 & 0x2000) != 0)
							{
								StopCode = 4;
							}else {
								if ((us_Status1 & 0x20) != 0)
								{
									StopCode = 3;
								}else {
									if ((us_Status1 & 0x40) != 0)
									{
										StopCode = 2;
									}else {
										if ((us_Status1 & 0x80) != 0)
										{
											StopCode = 1;
										}else {
											StopCode = 0;
										}
									}
								}
							}
						}
					}
				}
			}else {
				//通常駆動ステータスリード
				if ((us_Status1 & 0x20) != 0)
				{
					// For a normal drive the last polled status 1 is reused. 0x00A0 has both 0x20
					// and 0x80 set and lands here as 3, because 0x20 is tested first.
					StopCode = 3;
				}else {
					if ((us_Status1 & 0x40) != 0)
					{
						StopCode = 2;
					}else {
						if ((us_Status1 & 0x80) != 0)
						{
							StopCode = 1;
						}else {
							StopCode = 0;
						}
					}
				}
			}
		}

		/// <summary>
		/// Reads register 0xD8 with LWRDrive, which returns two words. Only the second word is
		/// shown, converted with Signed32 so that negative positions keep their sign. A failed read
		/// keeps the old position text and writes the error to label_Message.
		/// </summary>
		private void Now_Address_Display(uint hDevice)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			uint ud_RData1 = 0;
			uint ud_RData2 = 0;
			ushort us_Address = 0;

			us_Address = 0xD8;	//216
			if (!WELDAREX.MC07.LWRDrive(hDevice, us_Address, ref ud_RData1, ref ud_RData2, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.LWRDrive(H'" + us_Address.ToString("X") + ") " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return;
			}
			// The format groups thousands and forces at least one digit. For example, -3000 shows
			// as -3,000 and 0 shows as 0.
			label_NowAddress.Text = string.Format("{0:#,###,###,##0}",(WELDAREX.MC07.Signed32(ud_RData2)));
		}

		/// <summary>
		/// Maps the codes from Ready_Wait to text. 1 to 3 name the stop input or limit; 4 to 6 are
		/// the origin-only errors and ask for Clear Error. 7 keeps the message the failing call
		/// already wrote, and 0 or any unlisted value prints "Drive ended."
		/// </summary>
		private void Stop_Display(byte StopCode)
		{
			switch (StopCode)
			{
				case 1:
					label_Message.Text = "FSSTOP was input.";
					break;
				case 2:
					label_Message.Text = "SLSTOP was input.";
					break;
				case 3:
					label_Message.Text = "LIMIT was input.";
					break;
				case 4:
					label_Message.Text = "SENSOR ERROR was detected." + "\r\n" +
						" Please click 'Clear Error'";
					break;
				case 5:
					label_Message.Text = "ERROR PULSE ERROR was detected." + "\r\n" +
						" Please click 'Clear Error'";
					break;
				case 6:
					label_Message.Text = "ADDRESS ERROR was detected." + "\r\n" +
						" Please click 'Clear Error'";
					break;
				case 7:
					break;
				default:
					label_Message.Text = "Drive ended.";
					break;
			}
		}

		/// <summary>
		/// Gate run before each drive and parameter write. It first waits, with a limit of 1000,
		/// for the previous command, then reads status 1. If bit 0x10 is set it reads register
		/// 0xD1, shows the error status in hex and returns false so the caller aborts. Any failed
		/// call also returns false with a message; only a clean status gives true.
		/// </summary>
		private Boolean CheckStatus1(uint hDevice)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_ERROR_STATUS;
			ushort us_Status1 = 0;
			uint ud_RData1 = 0;
			uint ud_RData2 = 0;

			//前にコマンドが実行中かどうかをチェック
			if (!WELDAREX.MC07.BWaitDriveCommand(hDevice, 1000, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.BWaitDriveCommand() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return false;
			}

			//ステータス1リード
			if (!WELDAREX.MC07.BRStatus1(hDevice, ref us_Status1, ref S_MC07_Result))
			{
				label_Message.Text = "It failed in MC07.BRStatus1() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				return false;
			}
			else
			{
				if ((us_Status1 & 0x10) != 0)
				{
					//エラーステータスのリード
					ushort us_Address = 0xD1;
					if (!WELDAREX.MC07.LWRDrive(hDevice, us_Address, ref ud_RData1, ref ud_RData2, ref S_MC07_Result))
					{
						label_Message.Text = "It failed in MC07.LWRDrive(H'" + us_Address.ToString("X") + ") " +
							": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
						return false;
					}
					// Keeps the low 16 bits of the second word. Example: 0x00120004 becomes 0x0004
					// and shows as H'4.
					ud_RData2 &= 0xFFFF;
					us_ERROR_STATUS = (ushort)(ud_RData2);
					label_Message.Text = "STATUS1 ERROR = 1 : ERROR STATUS = H'" + us_ERROR_STATUS.ToString("X") + System.Environment.NewLine + "  Plese click 'Clear Error'";
					return false;
				}
			}
			return true;
		}

		/// <summary>
		/// Opens the input port (argument 0) and then the output port (256). It then reads the
		/// output port back so the four OUT labels start from what the port reports, not from an
		/// assumed off. Each failure path closes the handles this click had already opened.
		/// </summary>
		private void button_OpenGenIO_Click_1(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_GenIO = 0;

			bool status;
			//0:IN 256:OUT
			label_Message_GenIO.Text = "";
			if (!WELDAREX.MC07.BPortOpen(0, 0, ref hInPort1, ref S_MC07_Result))
			{
				label_Message_GenIO.Text = "It failed in MC07.BPortOpen() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}else {
				// Reached only with hInPort1 open, which is why this branch's failure closes that
				// handle.
				if (!WELDAREX.MC07.BPortOpen(0, 256, ref hOutPort1, ref S_MC07_Result))
				{
					//エラーだった場合は既に開いたハンドルを閉じる
					label_Message_GenIO.Text = "It failed in MC07.BPortOpen() " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
					status = WELDAREX.MC07.BPortClose(hInPort1, ref S_MC07_Result);
				}else {
					if (!WELDAREX.MC07.BPortIn(hOutPort1, ref us_GenIO, ref S_MC07_Result))
					{
						//エラーだった場合は既に開いたハンドルを閉じる
						label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
							": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
						status = WELDAREX.MC07.BPortClose(hInPort1, ref S_MC07_Result);
						status = WELDAREX.MC07.BPortClose(hOutPort1, ref S_MC07_Result);

					}else {
						// Example: a read of 0x5 shows OUT00 and OUT02 as ON and OUT01 and OUT03
						// as OFF. Only bits 0 to 3 are examined.
						if ((us_GenIO & 0x1) != 0)	label_GenOut0.Text = "ON";
						else						label_GenOut0.Text = "OFF";
						if ((us_GenIO & 0x2) != 0)	label_GenOut1.Text = "ON";
						else						label_GenOut1.Text = "OFF";
						if ((us_GenIO & 0x4) != 0)	label_GenOut2.Text = "ON";
						else						label_GenOut2.Text = "OFF";
						if ((us_GenIO & 0x8) != 0)	label_GenOut3.Text = "ON";
						else						label_GenOut3.Text = "OFF";

						button_ReadGenIn0.Enabled = true;
						// PerformClick does nothing on a disabled button, so Read is enabled on
						// the line before to make this fill the IN labels.
						button_ReadGenIn0.PerformClick();

						//Disable OpenGenIO button
						button_OpenGenIO.Enabled = false;
						//enable CloseGenIO button
						button_CloseGenIO.Enabled = true;
						//enable GenOut button
						button_GenOut0.Enabled = true;
						button_GenOut1.Enabled = true;
						button_GenOut2.Enabled = true;
						button_GenOut3.Enabled = true;
					}
				}
			}

		}

		/// <summary>
		/// Closes the input port, then the output port. If the input close fails, the output close
		/// is not attempted and the buttons keep their state. Only when both succeed are the labels
		/// blanked and the buttons returned to their Load state.
		/// </summary>
		private void button_CloseGenIO_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);

			if (!WELDAREX.MC07.BPortClose(hInPort1, ref S_MC07_Result))
			{
				label_Message_GenIO.Text = "It failed in MC07.BPortClose() " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}else {
				if (!WELDAREX.MC07.BPortClose(hOutPort1, ref S_MC07_Result))
				{
					label_Message_GenIO.Text = "It failed in MC07.BPortClose() " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				}else {
					label_Message_GenIO.Text = "";
					//現在値ラベルをクリア
					label_GenOut0.Text = "";
					label_GenOut1.Text = "";
					label_GenOut2.Text = "";
					label_GenOut3.Text = "";
					label_GenIn0.Text = "";
					label_GenIn1.Text = "";
					label_GenIn2.Text = "";
					label_GenIn3.Text = "";
					//Enable OpenGenIO button
					button_OpenGenIO.Enabled = true;
					//Disable CloseGenIO button
					button_CloseGenIO.Enabled = false;
					//Disable Buttonエリア
					button_ReadGenIn0.Enabled = false;
					button_GenOut0.Enabled = false;
					button_GenOut1.Enabled = false;
					button_GenOut2.Enabled = false;
					button_GenOut3.Enabled = false;
				}
			}
			
		}

		/// <summary>
		/// Toggles output bit 0 by read-modify-write. It reads the output word, flips that bit,
		/// writes the word back, then reads it again so the label shows what the port reports
		/// rather than what was written.
		/// </summary>
		private void button_GenOut0_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_Genio = 0;
			label_Message_GenIO.Text = "";

			//出力ポート読み込み
			if (!WELDAREX.MC07.BPortIn(hOutPort1, ref us_Genio, ref S_MC07_Result))
			{
				label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}else {
				// Example: 0xB has bit 0 set, so 0xB & 0xE gives 0xA. 0xA has it clear, so 0xA |
				// 0x1 gives 0xB.
				if ((us_Genio & 0x1) != 0)		us_Genio &= 0xE;
				else							us_Genio |= 0x1;

				//出力ポートにBIT0の値を書く
				if (!WELDAREX.MC07.BPortOut(hOutPort1, ref us_Genio, ref S_MC07_Result))
				{
					label_Message_GenIO.Text = "It failed in MC07.BPortOut() " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				}else {
					//出力ポート読み込み
					if (!WELDAREX.MC07.BPortIn(hOutPort1, ref us_Genio, ref S_MC07_Result))
					{
						label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
							": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
					}else {
						if ((us_Genio & 0x1) != 0)	label_GenOut0.Text = "ON";
						else						label_GenOut0.Text = "OFF";
					}
				}
			}
		}

		/// <summary>
		/// Same toggle for output bit 1, with the read-back again driving the label.
		/// </summary>
		private void button_GenOut1_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_Genio = 0;
			label_Message_GenIO.Text = "";

			//出力ポート読み込み
			if (!WELDAREX.MC07.BPortIn(hOutPort1, ref us_Genio, ref S_MC07_Result))
			{
				label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}else {
				// Masks 0x2 and 0xD. For example, 0x7 becomes 0x5 and 0x5 becomes 0x7.
				if ((us_Genio & 0x2) != 0)		us_Genio &= 0xD;
				else							us_Genio |= 0x2;

				//出力ポートにBIT1の値を書く
				if (!WELDAREX.MC07.BPortOut(hOutPort1, ref us_Genio, ref S_MC07_Result))
				{
					label_Message_GenIO.Text = "It failed in MC07.BPortOut() " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				}else {
					//出力ポート読み込み
					if (!WELDAREX.MC07.BPortIn(hOutPort1, ref us_Genio, ref S_MC07_Result))
					{
						label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
							": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
					}else {
						if ((us_Genio & 0x2) != 0)	label_GenOut1.Text = "ON";
						else						label_GenOut1.Text = "OFF";
					}
				}
			}
		}

		/// <summary>
		/// Same toggle for output bit 2.
		/// </summary>
		private void button_GenOut2_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_Genio = 0;
			label_Message_GenIO.Text = "";

			//出力ポート読み込み
			if (!WELDAREX.MC07.BPortIn(hOutPort1, ref us_Genio, ref S_MC07_Result))
			{
				label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}else {
				// Masks 0x4 and 0xB. For example, 0xF & 0xB gives 0xB and 0xB | 0x4 gives 0xF.
				if ((us_Genio & 0x4) != 0)		us_Genio &= 0xB;
				else							us_Genio |= 0x4;

				//出力ポートにBIT2の値を書く
				if (!WELDAREX.MC07.BPortOut(hOutPort1, ref us_Genio, ref S_MC07_Result))
				{
					label_Message_GenIO.Text = "It failed in MC07.BPortOut() " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				}else {
					//出力ポート読み込み
					if (!WELDAREX.MC07.BPortIn(hOutPort1, ref us_Genio, ref S_MC07_Result))
					{
						label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
							": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
					}else {
						if ((us_Genio & 0x4) != 0)	label_GenOut2.Text = "ON";
						else						label_GenOut2.Text = "OFF";
					}
				}
			}
		}

		/// <summary>
		/// Same toggle for output bit 3.
		/// </summary>
		private void button_GenOut3_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_Genio = 0;
			label_Message_GenIO.Text = "";

			//出力ポート読み込み
			if (!WELDAREX.MC07.BPortIn(hOutPort1, ref us_Genio, ref S_MC07_Result))
			{
				label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}else {
				// Masks 0x8 and 0x7. For example, 0x9 becomes 0x1 and 0x1 becomes 0x9.
				if ((us_Genio & 0x8) != 0)		us_Genio &= 0x7;
				else							us_Genio |= 0x8;

				//出力ポートにBIT3の値を書く
				if (!WELDAREX.MC07.BPortOut(hOutPort1, ref us_Genio, ref S_MC07_Result))
				{
					label_Message_GenIO.Text = "It failed in MC07.BPortOut() " +
						": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
				}else {
					//出力ポート読み込み
					if (!WELDAREX.MC07.BPortIn(hOutPort1, ref us_Genio, ref S_MC07_Result))
					{
						label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
							": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
					}else {
						if ((us_Genio & 0x8) != 0)	label_GenOut3.Text = "ON";
						else						label_GenOut3.Text = "OFF";
					}
				}
			}
		}

		/// <summary>
		/// Reads the input port once and sets all four IN labels from bits 0 to 3, not just IN00.
		/// Nothing polls this, so the labels change only on a Read click or when the open handler
		/// runs it through PerformClick.
		/// </summary>
		private void button_ReadGenIn0_Click(object sender, System.EventArgs e)
		{
			WELDAREX.MC07_S_RESULT S_MC07_Result;
			S_MC07_Result = new WELDAREX.MC07_S_RESULT(0);
			ushort us_Genio = 0;
			label_Message_GenIO.Text = "";

			//入力ポート読みこみ
			if (!WELDAREX.MC07.BPortIn(hInPort1, ref us_Genio, ref S_MC07_Result))
			{
				label_Message_GenIO.Text = "It failed in MC07.BPortIn() " +
					": MC07.Result(1)=" + S_MC07_Result.MC07_Result[1].ToString();
			}else {
				//入力ポートのBIT0～BIT3チェック
				if ((us_Genio & 0x1) != 0)		label_GenIn0.Text = "ON";
				else							label_GenIn0.Text = "OFF";
				if ((us_Genio & 0x2) != 0)		label_GenIn1.Text = "ON";
				else							label_GenIn1.Text = "OFF";
				if ((us_Genio & 0x4) != 0)		label_GenIn2.Text = "ON";
				else							label_GenIn2.Text = "OFF";
				if ((us_Genio & 0x8) != 0)		label_GenIn3.Text = "ON";
				else							label_GenIn3.Text = "OFF";
			}
		}

		/// <summary>
		/// Follows the usual designer pattern. Because components stays null, only base.Dispose
		/// does work here.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing && components != null )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Builds the motion group box and the I/O group box. In the I/O box the OUT and IN buttons
		/// and labels sit in columns at x 72, 120, 168 and 216, matching bits 0 to 3. Most buttons
		/// are created disabled and Load sets their state at run time. The Load and Closing
		/// handlers are attached at the end.
		/// </summary>
		private void InitializeComponent()
		{
			this.button_End = new System.Windows.Forms.Button();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.label_Message = new System.Windows.Forms.Label();
			this.button_Cw_Index = new System.Windows.Forms.Button();
			this.button_Cw_Scan = new System.Windows.Forms.Button();
			this.button_Ccw_Index = new System.Windows.Forms.Button();
			this.button_Ccw_Scan = new System.Windows.Forms.Button();
			this.button_ClrError = new System.Windows.Forms.Button();
			this.button_Demo = new System.Windows.Forms.Button();
			this.button_Rtn = new System.Windows.Forms.Button();
			this.button_Org = new System.Windows.Forms.Button();
			this.button_DataSet = new System.Windows.Forms.Button();
			this.button_Reset = new System.Windows.Forms.Button();
			this.Label2 = new System.Windows.Forms.Label();
			this.Label11 = new System.Windows.Forms.Label();
			this.Label12 = new System.Windows.Forms.Label();
			this.Label13 = new System.Windows.Forms.Label();
			this.Label14 = new System.Windows.Forms.Label();
			this.Label15 = new System.Windows.Forms.Label();
			this.Label16 = new System.Windows.Forms.Label();
			this.Label1 = new System.Windows.Forms.Label();
			this.button_FastStop = new System.Windows.Forms.Button();
			this.button_SlowStop = new System.Windows.Forms.Button();
			this.button_Close = new System.Windows.Forms.Button();
			this.button_Open = new System.Windows.Forms.Button();
			this.label_NowAddress = new System.Windows.Forms.Label();
			this.Label9 = new System.Windows.Forms.Label();
			this.groupBox3 = new System.Windows.Forms.GroupBox();
			this.button_ReadGenIn0 = new System.Windows.Forms.Button();
			this.label_Message_GenIO = new System.Windows.Forms.Label();
			this.label_GenIn3 = new System.Windows.Forms.Label();
			this.label_GenIn2 = new System.Windows.Forms.Label();
			this.label_GenIn1 = new System.Windows.Forms.Label();
			this.label_GenIn0 = new System.Windows.Forms.Label();
			this.label_GenOut3 = new System.Windows.Forms.Label();
			this.label_GenOut2 = new System.Windows.Forms.Label();
			this.label_GenOut1 = new System.Windows.Forms.Label();
			this.label_GenOut0 = new System.Windows.Forms.Label();
			this.button_GenOut3 = new System.Windows.Forms.Button();
			this.button_GenOut2 = new System.Windows.Forms.Button();
			this.button_GenOut1 = new System.Windows.Forms.Button();
			this.button_GenOut0 = new System.Windows.Forms.Button();
			this.label10 = new System.Windows.Forms.Label();
			this.label20 = new System.Windows.Forms.Label();
			this.label24 = new System.Windows.Forms.Label();
			this.label28 = new System.Windows.Forms.Label();
			this.label30 = new System.Windows.Forms.Label();
			this.label32 = new System.Windows.Forms.Label();
			this.label34 = new System.Windows.Forms.Label();
			this.label37 = new System.Windows.Forms.Label();
			this.label38 = new System.Windows.Forms.Label();
			this.label36 = new System.Windows.Forms.Label();
			this.button_CloseGenIO = new System.Windows.Forms.Button();
			this.button_OpenGenIO = new System.Windows.Forms.Button();
			this.GroupBox1.SuspendLayout();
			this.groupBox3.SuspendLayout();
			this.SuspendLayout();
			// 
			// button_End
			// 
			this.button_End.Location = new System.Drawing.Point(8, 10);
			this.button_End.Name = "button_End";
			this.button_End.Size = new System.Drawing.Size(77, 24);
			this.button_End.TabIndex = 4;
			this.button_End.Text = "End";
			this.button_End.UseVisualStyleBackColor = true;
			this.button_End.Click += new System.EventHandler(this.button_End_Click);
			// 
			// GroupBox1
			// 
			this.GroupBox1.Controls.Add(this.label_Message);
			this.GroupBox1.Controls.Add(this.button_Cw_Index);
			this.GroupBox1.Controls.Add(this.button_Cw_Scan);
			this.GroupBox1.Controls.Add(this.button_Ccw_Index);
			this.GroupBox1.Controls.Add(this.button_Ccw_Scan);
			this.GroupBox1.Controls.Add(this.button_ClrError);
			this.GroupBox1.Controls.Add(this.button_Demo);
			this.GroupBox1.Controls.Add(this.button_Rtn);
			this.GroupBox1.Controls.Add(this.button_Org);
			this.GroupBox1.Controls.Add(this.button_DataSet);
			this.GroupBox1.Controls.Add(this.button_Reset);
			this.GroupBox1.Controls.Add(this.Label2);
			this.GroupBox1.Controls.Add(this.Label11);
			this.GroupBox1.Controls.Add(this.Label12);
			this.GroupBox1.Controls.Add(this.Label13);
			this.GroupBox1.Controls.Add(this.Label14);
			this.GroupBox1.Controls.Add(this.Label15);
			this.GroupBox1.Controls.Add(this.Label16);
			this.GroupBox1.Controls.Add(this.Label1);
			this.GroupBox1.Controls.Add(this.button_FastStop);
			this.GroupBox1.Controls.Add(this.button_SlowStop);
			this.GroupBox1.Controls.Add(this.button_Close);
			this.GroupBox1.Controls.Add(this.button_Open);
			this.GroupBox1.Controls.Add(this.label_NowAddress);
			this.GroupBox1.Controls.Add(this.Label9);
			this.GroupBox1.Location = new System.Drawing.Point(8, 40);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(368, 454);
			this.GroupBox1.TabIndex = 25;
			this.GroupBox1.TabStop = false;
			// 
			// label_Message
			// 
			this.label_Message.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_Message.Location = new System.Drawing.Point(10, 373);
			this.label_Message.Name = "label_Message";
			this.label_Message.Size = new System.Drawing.Size(352, 61);
			this.label_Message.TabIndex = 33;
			this.label_Message.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// button_Cw_Index
			// 
			this.button_Cw_Index.Enabled = false;
			this.button_Cw_Index.Location = new System.Drawing.Point(216, 264);
			this.button_Cw_Index.Name = "button_Cw_Index";
			this.button_Cw_Index.Size = new System.Drawing.Size(25, 25);
			this.button_Cw_Index.TabIndex = 26;
			this.button_Cw_Index.Text = "+";
			this.button_Cw_Index.UseVisualStyleBackColor = false;
			this.button_Cw_Index.Click += new System.EventHandler(this.button_Cw_Index_Click);
			// 
			// button_Cw_Scan
			// 
			this.button_Cw_Scan.Enabled = false;
			this.button_Cw_Scan.Location = new System.Drawing.Point(216, 160);
			this.button_Cw_Scan.Name = "button_Cw_Scan";
			this.button_Cw_Scan.Size = new System.Drawing.Size(25, 25);
			this.button_Cw_Scan.TabIndex = 22;
			this.button_Cw_Scan.Text = "+";
			this.button_Cw_Scan.UseVisualStyleBackColor = false;
			this.button_Cw_Scan.Click += new System.EventHandler(this.button_Cw_Scan_Click);
			// 
			// button_Ccw_Index
			// 
			this.button_Ccw_Index.Enabled = false;
			this.button_Ccw_Index.Location = new System.Drawing.Point(104, 264);
			this.button_Ccw_Index.Name = "button_Ccw_Index";
			this.button_Ccw_Index.Size = new System.Drawing.Size(25, 25);
			this.button_Ccw_Index.TabIndex = 27;
			this.button_Ccw_Index.Text = "-";
			this.button_Ccw_Index.UseVisualStyleBackColor = false;
			this.button_Ccw_Index.Click += new System.EventHandler(this.button_Ccw_Index_Click);
			// 
			// button_Ccw_Scan
			// 
			this.button_Ccw_Scan.Enabled = false;
			this.button_Ccw_Scan.Location = new System.Drawing.Point(104, 160);
			this.button_Ccw_Scan.Name = "button_Ccw_Scan";
			this.button_Ccw_Scan.Size = new System.Drawing.Size(25, 25);
			this.button_Ccw_Scan.TabIndex = 23;
			this.button_Ccw_Scan.Text = "-";
			this.button_Ccw_Scan.UseVisualStyleBackColor = false;
			this.button_Ccw_Scan.Click += new System.EventHandler(this.button_Ccw_Scan_Click);
			// 
			// button_ClrError
			// 
			this.button_ClrError.Enabled = false;
			this.button_ClrError.Location = new System.Drawing.Point(160, 328);
			this.button_ClrError.Name = "button_ClrError";
			this.button_ClrError.Size = new System.Drawing.Size(25, 25);
			this.button_ClrError.TabIndex = 42;
			this.button_ClrError.UseVisualStyleBackColor = false;
			this.button_ClrError.Click += new System.EventHandler(this.button_ClrError_Click);
			// 
			// button_Demo
			// 
			this.button_Demo.Enabled = false;
			this.button_Demo.Location = new System.Drawing.Point(160, 296);
			this.button_Demo.Name = "button_Demo";
			this.button_Demo.Size = new System.Drawing.Size(25, 25);
			this.button_Demo.TabIndex = 32;
			this.button_Demo.UseVisualStyleBackColor = false;
			this.button_Demo.Click += new System.EventHandler(this.button_Demo_Click);
			// 
			// button_Rtn
			// 
			this.button_Rtn.Enabled = false;
			this.button_Rtn.Location = new System.Drawing.Point(160, 232);
			this.button_Rtn.Name = "button_Rtn";
			this.button_Rtn.Size = new System.Drawing.Size(25, 25);
			this.button_Rtn.TabIndex = 25;
			this.button_Rtn.UseVisualStyleBackColor = false;
			this.button_Rtn.Click += new System.EventHandler(this.button_Rtn_Click);
			// 
			// button_Org
			// 
			this.button_Org.Enabled = false;
			this.button_Org.Location = new System.Drawing.Point(160, 200);
			this.button_Org.Name = "button_Org";
			this.button_Org.Size = new System.Drawing.Size(25, 25);
			this.button_Org.TabIndex = 24;
			this.button_Org.UseVisualStyleBackColor = false;
			this.button_Org.Click += new System.EventHandler(this.button_Org_Click);
			// 
			// button_DataSet
			// 
			this.button_DataSet.Enabled = false;
			this.button_DataSet.Location = new System.Drawing.Point(160, 136);
			this.button_DataSet.Name = "button_DataSet";
			this.button_DataSet.Size = new System.Drawing.Size(25, 25);
			this.button_DataSet.TabIndex = 21;
			this.button_DataSet.UseVisualStyleBackColor = false;
			this.button_DataSet.Click += new System.EventHandler(this.button_DataSet_Click);
			// 
			// button_Reset
			// 
			this.button_Reset.Enabled = false;
			this.button_Reset.Location = new System.Drawing.Point(160, 104);
			this.button_Reset.Name = "button_Reset";
			this.button_Reset.Size = new System.Drawing.Size(25, 25);
			this.button_Reset.TabIndex = 28;
			this.button_Reset.UseVisualStyleBackColor = false;
			this.button_Reset.Click += new System.EventHandler(this.button_Reset_Click);
			// 
			// Label2
			// 
			this.Label2.Location = new System.Drawing.Point(8, 328);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(65, 12);
			this.Label2.TabIndex = 41;
			this.Label2.Text = "Clear Error";
			// 
			// Label11
			// 
			this.Label11.Location = new System.Drawing.Point(8, 296);
			this.Label11.Name = "Label11";
			this.Label11.Size = new System.Drawing.Size(65, 12);
			this.Label11.TabIndex = 39;
			this.Label11.Text = "Demo";
			// 
			// Label12
			// 
			this.Label12.Location = new System.Drawing.Point(8, 264);
			this.Label12.Name = "Label12";
			this.Label12.Size = new System.Drawing.Size(65, 12);
			this.Label12.TabIndex = 38;
			this.Label12.Text = "Index Drive";
			// 
			// Label13
			// 
			this.Label13.Location = new System.Drawing.Point(8, 232);
			this.Label13.Name = "Label13";
			this.Label13.Size = new System.Drawing.Size(65, 12);
			this.Label13.TabIndex = 37;
			this.Label13.Text = "Rtn Drive";
			// 
			// Label14
			// 
			this.Label14.Location = new System.Drawing.Point(8, 200);
			this.Label14.Name = "Label14";
			this.Label14.Size = new System.Drawing.Size(65, 12);
			this.Label14.TabIndex = 36;
			this.Label14.Text = "Org Drive";
			// 
			// Label15
			// 
			this.Label15.Location = new System.Drawing.Point(8, 168);
			this.Label15.Name = "Label15";
			this.Label15.Size = new System.Drawing.Size(65, 12);
			this.Label15.TabIndex = 35;
			this.Label15.Text = "Scan Drive";
			// 
			// Label16
			// 
			this.Label16.Location = new System.Drawing.Point(8, 136);
			this.Label16.Name = "Label16";
			this.Label16.Size = new System.Drawing.Size(65, 12);
			this.Label16.TabIndex = 34;
			this.Label16.Text = "Data Set";
			// 
			// Label1
			// 
			this.Label1.Location = new System.Drawing.Point(8, 104);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(65, 12);
			this.Label1.TabIndex = 6;
			this.Label1.Text = "Reset";
			// 
			// button_FastStop
			// 
			this.button_FastStop.Enabled = false;
			this.button_FastStop.Location = new System.Drawing.Point(192, 64);
			this.button_FastStop.Name = "button_FastStop";
			this.button_FastStop.Size = new System.Drawing.Size(65, 25);
			this.button_FastStop.TabIndex = 29;
			this.button_FastStop.Text = "Fast Stop";
			this.button_FastStop.UseVisualStyleBackColor = false;
			this.button_FastStop.Click += new System.EventHandler(this.button_FastStop_Click);
			// 
			// button_SlowStop
			// 
			this.button_SlowStop.Enabled = false;
			this.button_SlowStop.Location = new System.Drawing.Point(96, 64);
			this.button_SlowStop.Name = "button_SlowStop";
			this.button_SlowStop.Size = new System.Drawing.Size(65, 25);
			this.button_SlowStop.TabIndex = 43;
			this.button_SlowStop.Text = "Slow Stop";
			this.button_SlowStop.UseVisualStyleBackColor = false;
			this.button_SlowStop.Click += new System.EventHandler(this.button_SlowStop_Click);
			// 
			// button_Close
			// 
			this.button_Close.Enabled = false;
			this.button_Close.Location = new System.Drawing.Point(272, 56);
			this.button_Close.Name = "button_Close";
			this.button_Close.Size = new System.Drawing.Size(80, 25);
			this.button_Close.TabIndex = 13;
			this.button_Close.Text = "Close";
			this.button_Close.UseVisualStyleBackColor = false;
			this.button_Close.Click += new System.EventHandler(this.button_Close_Click);
			// 
			// button_Open
			// 
			this.button_Open.Location = new System.Drawing.Point(272, 24);
			this.button_Open.Name = "button_Open";
			this.button_Open.Size = new System.Drawing.Size(80, 25);
			this.button_Open.TabIndex = 12;
			this.button_Open.Text = "Open";
			this.button_Open.UseVisualStyleBackColor = false;
			this.button_Open.Click += new System.EventHandler(this.button_Open_Click);
			// 
			// label_NowAddress
			// 
			this.label_NowAddress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_NowAddress.Location = new System.Drawing.Point(96, 40);
			this.label_NowAddress.Name = "label_NowAddress";
			this.label_NowAddress.Size = new System.Drawing.Size(160, 17);
			this.label_NowAddress.TabIndex = 31;
			this.label_NowAddress.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// Label9
			// 
			this.Label9.Location = new System.Drawing.Point(88, 24);
			this.Label9.Name = "Label9";
			this.Label9.Size = new System.Drawing.Size(168, 12);
			this.Label9.TabIndex = 30;
			this.Label9.Text = "X";
			this.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// groupBox3
			// 
			this.groupBox3.Controls.Add(this.button_ReadGenIn0);
			this.groupBox3.Controls.Add(this.label_Message_GenIO);
			this.groupBox3.Controls.Add(this.label_GenIn3);
			this.groupBox3.Controls.Add(this.label_GenIn2);
			this.groupBox3.Controls.Add(this.label_GenIn1);
			this.groupBox3.Controls.Add(this.label_GenIn0);
			this.groupBox3.Controls.Add(this.label_GenOut3);
			this.groupBox3.Controls.Add(this.label_GenOut2);
			this.groupBox3.Controls.Add(this.label_GenOut1);
			this.groupBox3.Controls.Add(this.label_GenOut0);
			this.groupBox3.Controls.Add(this.button_GenOut3);
			this.groupBox3.Controls.Add(this.button_GenOut2);
			this.groupBox3.Controls.Add(this.button_GenOut1);
			this.groupBox3.Controls.Add(this.button_GenOut0);
			this.groupBox3.Controls.Add(this.label10);
			this.groupBox3.Controls.Add(this.label20);
			this.groupBox3.Controls.Add(this.label24);
			this.groupBox3.Controls.Add(this.label28);
			this.groupBox3.Controls.Add(this.label30);
			this.groupBox3.Controls.Add(this.label32);
			this.groupBox3.Controls.Add(this.label34);
			this.groupBox3.Controls.Add(this.label37);
			this.groupBox3.Controls.Add(this.label38);
			this.groupBox3.Controls.Add(this.label36);
			this.groupBox3.Controls.Add(this.button_CloseGenIO);
			this.groupBox3.Controls.Add(this.button_OpenGenIO);
			this.groupBox3.Location = new System.Drawing.Point(382, 40);
			this.groupBox3.Name = "groupBox3";
			this.groupBox3.Size = new System.Drawing.Size(407, 225);
			this.groupBox3.TabIndex = 27;
			this.groupBox3.TabStop = false;
			// 
			// button_ReadGenIn0
			// 
			this.button_ReadGenIn0.Enabled = false;
			this.button_ReadGenIn0.Location = new System.Drawing.Point(16, 136);
			this.button_ReadGenIn0.Name = "button_ReadGenIn0";
			this.button_ReadGenIn0.Size = new System.Drawing.Size(40, 24);
			this.button_ReadGenIn0.TabIndex = 64;
			this.button_ReadGenIn0.Text = "Read";
			this.button_ReadGenIn0.UseVisualStyleBackColor = false;
			this.button_ReadGenIn0.Click += new System.EventHandler(this.button_ReadGenIn0_Click);
			// 
			// label_Message_GenIO
			// 
			this.label_Message_GenIO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_Message_GenIO.Location = new System.Drawing.Point(8, 168);
			this.label_Message_GenIO.Name = "label_Message_GenIO";
			this.label_Message_GenIO.Size = new System.Drawing.Size(393, 54);
			this.label_Message_GenIO.TabIndex = 63;
			this.label_Message_GenIO.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// label_GenIn3
			// 
			this.label_GenIn3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_GenIn3.Location = new System.Drawing.Point(216, 138);
			this.label_GenIn3.Name = "label_GenIn3";
			this.label_GenIn3.Size = new System.Drawing.Size(32, 17);
			this.label_GenIn3.TabIndex = 62;
			this.label_GenIn3.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// label_GenIn2
			// 
			this.label_GenIn2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_GenIn2.Location = new System.Drawing.Point(168, 138);
			this.label_GenIn2.Name = "label_GenIn2";
			this.label_GenIn2.Size = new System.Drawing.Size(32, 17);
			this.label_GenIn2.TabIndex = 60;
			this.label_GenIn2.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// label_GenIn1
			// 
			this.label_GenIn1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_GenIn1.Location = new System.Drawing.Point(120, 138);
			this.label_GenIn1.Name = "label_GenIn1";
			this.label_GenIn1.Size = new System.Drawing.Size(32, 17);
			this.label_GenIn1.TabIndex = 58;
			this.label_GenIn1.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// label_GenIn0
			// 
			this.label_GenIn0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_GenIn0.Location = new System.Drawing.Point(72, 138);
			this.label_GenIn0.Name = "label_GenIn0";
			this.label_GenIn0.Size = new System.Drawing.Size(32, 17);
			this.label_GenIn0.TabIndex = 56;
			this.label_GenIn0.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// label_GenOut3
			// 
			this.label_GenOut3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_GenOut3.Location = new System.Drawing.Point(216, 88);
			this.label_GenOut3.Name = "label_GenOut3";
			this.label_GenOut3.Size = new System.Drawing.Size(32, 17);
			this.label_GenOut3.TabIndex = 54;
			this.label_GenOut3.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// label_GenOut2
			// 
			this.label_GenOut2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_GenOut2.Location = new System.Drawing.Point(168, 88);
			this.label_GenOut2.Name = "label_GenOut2";
			this.label_GenOut2.Size = new System.Drawing.Size(32, 17);
			this.label_GenOut2.TabIndex = 51;
			this.label_GenOut2.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// label_GenOut1
			// 
			this.label_GenOut1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_GenOut1.Location = new System.Drawing.Point(120, 88);
			this.label_GenOut1.Name = "label_GenOut1";
			this.label_GenOut1.Size = new System.Drawing.Size(32, 17);
			this.label_GenOut1.TabIndex = 48;
			this.label_GenOut1.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// label_GenOut0
			// 
			this.label_GenOut0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_GenOut0.Location = new System.Drawing.Point(72, 88);
			this.label_GenOut0.Name = "label_GenOut0";
			this.label_GenOut0.Size = new System.Drawing.Size(32, 17);
			this.label_GenOut0.TabIndex = 45;
			this.label_GenOut0.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// button_GenOut3
			// 
			this.button_GenOut3.Enabled = false;
			this.button_GenOut3.Location = new System.Drawing.Point(216, 64);
			this.button_GenOut3.Name = "button_GenOut3";
			this.button_GenOut3.Size = new System.Drawing.Size(32, 16);
			this.button_GenOut3.TabIndex = 53;
			this.button_GenOut3.UseVisualStyleBackColor = false;
			this.button_GenOut3.Click += new System.EventHandler(this.button_GenOut3_Click);
			// 
			// button_GenOut2
			// 
			this.button_GenOut2.Enabled = false;
			this.button_GenOut2.Location = new System.Drawing.Point(168, 64);
			this.button_GenOut2.Name = "button_GenOut2";
			this.button_GenOut2.Size = new System.Drawing.Size(32, 16);
			this.button_GenOut2.TabIndex = 50;
			this.button_GenOut2.UseVisualStyleBackColor = false;
			this.button_GenOut2.Click += new System.EventHandler(this.button_GenOut2_Click);
			// 
			// button_GenOut1
			// 
			this.button_GenOut1.Enabled = false;
			this.button_GenOut1.Location = new System.Drawing.Point(120, 64);
			this.button_GenOut1.Name = "button_GenOut1";
			this.button_GenOut1.Size = new System.Drawing.Size(32, 16);
			this.button_GenOut1.TabIndex = 47;
			this.button_GenOut1.UseVisualStyleBackColor = false;
			this.button_GenOut1.Click += new System.EventHandler(this.button_GenOut1_Click);
			// 
			// button_GenOut0
			// 
			this.button_GenOut0.Enabled = false;
			this.button_GenOut0.Location = new System.Drawing.Point(72, 64);
			this.button_GenOut0.Name = "button_GenOut0";
			this.button_GenOut0.Size = new System.Drawing.Size(32, 16);
			this.button_GenOut0.TabIndex = 44;
			this.button_GenOut0.UseVisualStyleBackColor = false;
			this.button_GenOut0.Click += new System.EventHandler(this.button_GenOut0_Click);
			// 
			// label10
			// 
			this.label10.Location = new System.Drawing.Point(216, 120);
			this.label10.Name = "label10";
			this.label10.Size = new System.Drawing.Size(48, 12);
			this.label10.TabIndex = 61;
			this.label10.Text = "IN03";
			// 
			// label20
			// 
			this.label20.Location = new System.Drawing.Point(168, 120);
			this.label20.Name = "label20";
			this.label20.Size = new System.Drawing.Size(48, 12);
			this.label20.TabIndex = 59;
			this.label20.Text = "IN02";
			// 
			// label24
			// 
			this.label24.Location = new System.Drawing.Point(120, 120);
			this.label24.Name = "label24";
			this.label24.Size = new System.Drawing.Size(48, 12);
			this.label24.TabIndex = 57;
			this.label24.Text = "IN01";
			// 
			// label28
			// 
			this.label28.Location = new System.Drawing.Point(72, 120);
			this.label28.Name = "label28";
			this.label28.Size = new System.Drawing.Size(48, 12);
			this.label28.TabIndex = 55;
			this.label28.Text = "IN00";
			// 
			// label30
			// 
			this.label30.Location = new System.Drawing.Point(216, 48);
			this.label30.Name = "label30";
			this.label30.Size = new System.Drawing.Size(48, 12);
			this.label30.TabIndex = 52;
			this.label30.Text = "OUT03";
			// 
			// label32
			// 
			this.label32.Location = new System.Drawing.Point(168, 48);
			this.label32.Name = "label32";
			this.label32.Size = new System.Drawing.Size(48, 12);
			this.label32.TabIndex = 49;
			this.label32.Text = "OUT02";
			// 
			// label34
			// 
			this.label34.Location = new System.Drawing.Point(120, 48);
			this.label34.Name = "label34";
			this.label34.Size = new System.Drawing.Size(48, 12);
			this.label34.TabIndex = 46;
			this.label34.Text = "OUT01";
			// 
			// label37
			// 
			this.label37.Location = new System.Drawing.Point(72, 48);
			this.label37.Name = "label37";
			this.label37.Size = new System.Drawing.Size(48, 12);
			this.label37.TabIndex = 42;
			this.label37.Text = "OUT00";
			// 
			// label38
			// 
			this.label38.Location = new System.Drawing.Point(16, 120);
			this.label38.Name = "label38";
			this.label38.Size = new System.Drawing.Size(40, 12);
			this.label38.TabIndex = 41;
			this.label38.Text = "Input";
			// 
			// label36
			// 
			this.label36.Location = new System.Drawing.Point(16, 64);
			this.label36.Name = "label36";
			this.label36.Size = new System.Drawing.Size(40, 12);
			this.label36.TabIndex = 43;
			this.label36.Text = "Output";
			// 
			// button_CloseGenIO
			// 
			this.button_CloseGenIO.AutoEllipsis = true;
			this.button_CloseGenIO.Enabled = false;
			this.button_CloseGenIO.Location = new System.Drawing.Point(264, 74);
			this.button_CloseGenIO.Name = "button_CloseGenIO";
			this.button_CloseGenIO.Size = new System.Drawing.Size(137, 36);
			this.button_CloseGenIO.TabIndex = 15;
			this.button_CloseGenIO.UseVisualStyleBackColor = false;
			this.button_CloseGenIO.Click += new System.EventHandler(this.button_CloseGenIO_Click);
			// 
			// button_OpenGenIO
			// 
			this.button_OpenGenIO.AutoEllipsis = true;
			this.button_OpenGenIO.Enabled = false;
			this.button_OpenGenIO.Location = new System.Drawing.Point(264, 24);
			this.button_OpenGenIO.Name = "button_OpenGenIO";
			this.button_OpenGenIO.Size = new System.Drawing.Size(137, 36);
			this.button_OpenGenIO.TabIndex = 14;
			this.button_OpenGenIO.UseVisualStyleBackColor = false;
			this.button_OpenGenIO.Click += new System.EventHandler(this.button_OpenGenIO_Click_1);
			// 
			// FormMplSample
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
			this.ClientSize = new System.Drawing.Size(817, 505);
			this.Controls.Add(this.groupBox3);
			this.Controls.Add(this.GroupBox1);
			this.Controls.Add(this.button_End);
			this.Name = "FormMplSample";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "MPL-31 Sample Program";
			this.Load += new System.EventHandler(this.FormMplSample_Load);
			this.Closing += new System.ComponentModel.CancelEventHandler(this.FormMplSample_Closing);
			this.GroupBox1.ResumeLayout(false);
			this.groupBox3.ResumeLayout(false);
			this.ResumeLayout(false);

		}
	}
}
