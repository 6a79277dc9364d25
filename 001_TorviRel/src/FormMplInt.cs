/*
 * Runs a four-axis (X, Y, Z, A) pulse-motion demonstration through the MC07 library. Each axis is
 * driven in turn, and board interrupts arrive either as callbacks or as Win32 events. Open gets
 * one device handle per axis into static fields and starts a 20 ms timer that shows each axis's
 * current address; Close stops the timer and releases the handles. Both demonstration handlers
 * write the same setup commands, register interrupts and start X, then pump the message loop until
 * the four DriveEndFlag fields all read 1. Callbacks or worker threads start Y, Z and A on address
 * interrupts, set the flags back on ready interrupts, and report errors through AbnormalEndFlag
 * and the Status fields.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Threading;
using WELDAREX;
using MPL;

namespace TorviRel
{
	/// <summary>
	/// The form owns all UI and device state. Nearly every field is static so that the static
	/// callbacks and the nested worker classes reach the same handles and flags as the button
	/// handlers.
	/// </summary>
	public class FormMplInt : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label label_X;
		private System.Windows.Forms.Label label_Y;
		private System.Windows.Forms.Label label_Z;
		private System.Windows.Forms.Label label_A;
		/// <summary>
		/// label_MessageX to label_MessageA show each axis's current address on every timer tick;
		/// they are blanked when a demonstration starts or when the devices close.
		/// </summary>
		private System.Windows.Forms.Label label_MessageX;
		private System.Windows.Forms.Label label_MessageY;
		private System.Windows.Forms.Label label_MessageZ;
		private System.Windows.Forms.Label label_MessageA;
		/// <summary>
		/// label_Message is the single status line for progress, failures and the abnormal-end
		/// summary.
		/// </summary>
		private System.Windows.Forms.Label label_Message;
		/// <summary>
		/// Which of these buttons are enabled encodes the session state; see FormMplInt_Load,
		/// ButtonEnable, ButtonDisable and the success branch of button_Close_Click.
		/// </summary>
		private System.Windows.Forms.Button button_CallBack;
		private System.Windows.Forms.Button button_Event;
		private System.Windows.Forms.Button button_SlowStop;
		private System.Windows.Forms.Button button_FastStop;
		private System.Windows.Forms.Button button_Open;
		private System.Windows.Forms.Button button_Close;
		private System.Windows.Forms.Button button_ClearError;
		private System.Windows.Forms.Button button_End;

		/// <summary>
		/// A drive-end flag is 0 while its axis is driving and 1 when the axis is idle or its ready
		/// interrupt has arrived. The wait loops in both demonstrations spin until all four read 1.
		/// Callbacks and worker threads write them without any locking.
		/// </summary>
		private static ushort DriveEndFlagX;
		private static ushort DriveEndFlagY;
		private static ushort DriveEndFlagZ;
		private static ushort DriveEndFlagA;
	
		/// <summary>
		/// Device handles from MC07.BOpen, one per axis, opened with axis indices 0 to 3 on board
		/// 0; every later MC07 call for an axis goes through them.
		/// </summary>
		private static UInt32 hDevX;
		private static UInt32 hDevY;
		private static UInt32 hDevZ;
		private static UInt32 hDevA;

		/// <summary>
		/// Set to 1 by any callback or worker that sees a failed check, a failed command or error
		/// bits. The demonstration handlers reset it to 0 before starting and test it after the
		/// wait loop.
		/// </summary>
		private static ushort AbnormalEndFlag;
		/// <summary>
		/// Last STATUS1 word or interrupt status for each axis. These are seeded from BRStatus1 at
		/// the start of a demonstration, overwritten by ready callbacks and workers, and printed in
		/// hex on an abnormal end.
		/// </summary>
		private static UInt32 Status_X;
		private static UInt32 Status_Y;
		private static UInt32 Status_Z;
		private static UInt32 Status_A;

		// variable for thread
		private static System.Threading.Thread ThreadAdrIntDriveControl;

		/// <summary>
		/// Threads that run the event workers. They are created in button_Event_Click and joined
		/// there, and XRdyIntWorker also joins them on its error path.
		/// </summary>
		private static System.Threading.Thread ThreadDriveControlX;
		private static System.Threading.Thread ThreadDriveControlY;
		private static System.Threading.Thread ThreadDriveControlZ;
		private static System.Threading.Thread ThreadDriveControlA;

		/// <summary>
		/// Worker objects whose RequestStop ends the matching thread's wait; new instances replace
		/// them on each Event run.
		/// </summary>
		private static AdrIntWorker AdrIntWorkerObject;

		private static XRdyIntWorker XRdyIntWorkerObject;
		private static YRdyIntWorker YRdyIntWorkerObject;
		private static ZRdyIntWorker ZRdyIntWorkerObject;
		private static ARdyIntWorker ARdyIntWorkerObject;
		
		// variable for Event
		private static UInt32 hAdrEvent;
		/// <summary>
		/// Win32 event handles, auto-reset and initially unsignaled, created on each Event run.
		/// They are bound to the board with MC07.SetIntEvent and closed once all workers are
		/// joined.
		/// </summary>
		private static UInt32 hXRdyEvent;
		private static UInt32 hYRdyEvent;
		private static UInt32 hZRdyEvent;
		private static UInt32 hARdyEvent;
	
		/// <summary>
		/// Return codes of WIN32.WaitForSingleObject. Only WAIT_OBJECT_0 is tested, meaning the
		/// event was signaled before the 10 ms timeout.
		/// </summary>
		private const UInt32 WAIT_ABANDONED= 128;
		private const UInt32 WAIT_OBJECT_0=0;
		private const UInt32 WAIT_TIMEOUT=258;
		
		/// <summary>
		/// Required designer variable
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		/// <summary>
		/// The designer sets a 20 ms interval. The timer is enabled after a successful Open and
		/// disabled on Close or after any failed address read.
		/// </summary>
		private System.Windows.Forms.Timer timer1;

		/// <summary>
		///Constructor
		/// </summary>
		public FormMplInt()
		{
			//
			// Required for support of the Windows Forms designer 
			//
			InitializeComponent();
		}

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main()
		{
			// Runs on an STA thread as Windows Forms requires. The message loop lasts until
			// button_End calls Application.Exit or the form is closed.
			Application.Run(new FormMplInt());
		}

		// variable for Callback Function
		MC07.PLPMC07CALLBACK XAdrIntCallBack=new MC07.PLPMC07CALLBACK(AdrIntCallBackX);
		/// <summary>
		/// XAdrIntCallBack routes to AdrIntCallBackX; the four ready delegates share RdyIntCallBack
		/// and are told apart by the axis number 0 to 3 given to SetIntCallBack. Holding them in
		/// instance fields keeps each delegate reachable for the life of the form, not only during
		/// the registration call.
		/// </summary>
		MC07.PLPMC07CALLBACK XRdyIntCallBack=new MC07.PLPMC07CALLBACK(RdyIntCallBack);
		MC07.PLPMC07CALLBACK YRdyIntCallBack=new MC07.PLPMC07CALLBACK(RdyIntCallBack);
		MC07.PLPMC07CALLBACK ZRdyIntCallBack=new MC07.PLPMC07CALLBACK(RdyIntCallBack);
		MC07.PLPMC07CALLBACK ARdyIntCallBack=new MC07.PLPMC07CALLBACK(RdyIntCallBack);
		
		// ***************** Process of ADDRESS DISPLAY  ***************************
		private void NowAddressDisplay(uint hDev, Control Label)
		{
			// Reads the current address with command 0xD8 through LWRDrive, passes the raw value
			// through MC07.Signed32, and writes it with group separators, so 50000 shows as
			// 50,000. A failed read posts the error and stops timer1, so the failure is reported
			// once rather than every 20 ms.
			ushort CommandCode;
			uint ArgumentLength=0;
			uint Arguments=0;
			MC07_S_RESULT MC07_Result=new MC07_S_RESULT(0);

			CommandCode = 0xD8;					/* Current address of counter A */

			if(MC07.LWRDrive(hDev, CommandCode, ref ArgumentLength, ref Arguments ,ref MC07_Result)==false)
			{
				label_Message.Text="It failed in MC07.LWRDrive(H'"+CommandCode.ToString("X")+") : MC07.Result(1)="+MC07_Result.MC07_Result[1].ToString();
				timer1.Enabled=false;
			}
			else
			{
				Label.Text=String.Format("{0:#,###,###,##0}", MC07.Signed32(Arguments));
			}
		}
		
		// ***************** Process of STATUS1 CHECK ***************************
		private bool CheckStatus1(uint hDevice, ushort Axis)
		{
			// Runs before each drive command. It waits on BWaitDriveCommand with 1000, reads
			// STATUS1, and when mask 0x10 is set reads the error status with 0xD1 and asks the
			// user to clear it. Any failure writes label_Message with the axis prefix and returns
			// false; callers then re-enable the buttons and abort. Axis 0 to 3 selects the prefix,
			// and any other value leaves it empty.
			MC07_S_RESULT MC07_Result=new MC07_S_RESULT(0);
			ushort CommandCode=0;
			ushort Status1=0;
			uint ArgumentLength=0;
			uint Arguments=0;
			string AxisName="";

			if(Axis==0)
			{
				AxisName="(X) ";
			}
			else if(Axis==1) 
			{
				AxisName="(Y) ";
			}
			else if(Axis==2)
			{
				AxisName="(Z) ";
			}
			else if(Axis==3)
			{
				AxisName="(A) ";
			}
			
			/* waiting for instruction end */
			if(MC07.BWaitDriveCommand(hDevice, 1000, ref MC07_Result)==false)
			{
				label_Message.Text=AxisName+"It failed in MC07.BWaitDriveCommand() : MC07.Result(1)="+MC07_Result.MC07_Result[1].ToString();
				return false;
			}

			/* STATUS1 read */
			if(MC07.BRStatus1(hDevice, ref Status1, ref MC07_Result)==false)
			{
				label_Message.Text=AxisName+"It failed in MC07.BRStatus1() : MC07.Result(1)="+MC07_Result.MC07_Result[1].ToString();
				return false;
			}
			
			if((Status1&0x10)!=0)
			{											/* STATUS1 Bit8(Error Count Present) */

				CommandCode=0xD1;						/* Read Status Error in Progress */
				if(MC07.LWRDrive(hDevice, CommandCode, ref ArgumentLength, ref Arguments ,ref MC07_Result)==false)
				{
					label_Message.Text=AxisName+"It failed in MC07.LWRDrive(H'"+CommandCode.ToString("X")+") : MC07.Result(1)="+MC07_Result.MC07_Result[1].ToString();
					return false;
				}
				// Only the low 16 bits of the error status are shown; for example, 0x00120005 is
				// displayed as H'5.
				Arguments &=0xFFFF;
				label_Message.Text=AxisName+"STATUS1 ERROR = 1 : ERROR STATUS = H'"+Arguments.ToString("X")+"\r\n Please click 'Clear Error'";
				return false;
			}
			
			return true;
		}

		/// <summary>
		/// Makes the same three checks as CheckStatus1 but is static and writes no labels, so
		/// callbacks and worker threads can call it. Its callers turn false into AbnormalEndFlag =
		/// 1.
		/// </summary>
		private static bool CheckStatus1Int(uint hDevice)
		{
			MC07_S_RESULT MC07_Result=new MC07_S_RESULT(0);
			ushort Status1=0;

			/* waiting for instruction end */
			if(MC07.BWaitDriveCommand(hDevice, 1000, ref MC07_Result)==false)
			{
				return false;
			}

			/* STATUS1 read */
			if(MC07.BRStatus1(hDevice, ref Status1, ref MC07_Result)==false)
			{
				return false;
			}
			
			if((Status1&0x10)!=0)
			{											/* STATUS1 Bit8(Error Count Present) */
				return false;
			}
			
			return true;
		}

		/// <summary>
		/// Idle state with the devices open: both demonstrations, both stops, Close and Clear Error
		/// are available, while Open and End are not.
		/// </summary>
		private void ButtonEnable()
		{
			button_CallBack.Enabled=true;
			button_Event.Enabled=true;
			button_SlowStop.Enabled=true;
			button_FastStop.Enabled=true;
			button_Open.Enabled=false;
			button_Close.Enabled=true;
			button_ClearError.Enabled=true;
			button_End.Enabled=false;
		}
		
		/// <summary>
		/// State during a demonstration: only Slow Stop and Fast Stop stay enabled. The wait loop
		/// pumps messages, so their clicks still reach the handlers.
		/// </summary>
		private void ButtonDisable()
		{
			button_CallBack.Enabled=false;
			button_Event.Enabled=false;
			button_SlowStop.Enabled=true;
			button_FastStop.Enabled=true;
			button_Open.Enabled=false;
			button_Close.Enabled=false;
			button_ClearError.Enabled=false;
			button_End.Enabled=false;
		}

		/// <summary>
		/// State before Open: only Open and End are enabled, so no board handler can run before the
		/// handles are filled.
		/// </summary>
		private void FormMplInt_Load(object sender, System.EventArgs e)
		{
			button_CallBack.Enabled=false;
			button_Event.Enabled=false;
			button_SlowStop.Enabled=false;
			button_FastStop.Enabled=false;
			button_Open.Enabled=true;
			button_Close.Enabled=false;
			button_ClearError.Enabled=false;
			button_End.Enabled=true;
		}
		
		// *********** MC07 PROCESS DURING ERROR  ****************
		private void ErrorOperation()
		{
			// Teardown for failures after interrupt setup. It closes interrupts on every axis,
			// then clears the interrupt settings, in the same order the normal end of a
			// demonstration uses. Results are discarded so that one axis's failure does not skip
			// the others, and label_Message keeps the error text the caller already wrote.
			MC07_S_RESULT MC07_ResultX=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultY=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultZ=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultA=new MC07_S_RESULT(0);
			bool ret_X, ret_Y, ret_Z;
			bool ret_A=false;

			ret_X = MC07.CloseDevInt(hDevX, ref MC07_ResultX);
			ret_Y = MC07.CloseDevInt(hDevY, ref MC07_ResultY);
			ret_Z = MC07.CloseDevInt(hDevZ, ref MC07_ResultZ);
			ret_A = MC07.CloseDevInt(hDevA, ref MC07_ResultA);

			ret_X = MC07.ClearIntSet(hDevX, ref MC07_ResultX);
			ret_Y =MC07.ClearIntSet(hDevY, ref MC07_ResultY);
			ret_Z =MC07.ClearIntSet(hDevZ, ref MC07_ResultZ);
			ret_A =MC07.ClearIntSet(hDevA, ref MC07_ResultA);
		}

		// *************** DISPLAY NOW ADDRESS ***********************
		private void timer1_Tick_1(object sender, System.EventArgs e)
		{
		
			// Runs on the UI thread every 20 ms, including during the demonstration wait loops,
			// because Application.DoEvents dispatches the timer's messages.
			NowAddressDisplay(hDevX,label_MessageX);
			NowAddressDisplay(hDevY,label_MessageY);
			NowAddressDisplay(hDevZ,label_MessageZ);
			NowAddressDisplay(hDevA,label_MessageA);
	
		}
	
		// ************************ Open Process ********************
		private void button_Open_Click(object sender, System.EventArgs e)
		{
			// Opens axis indices 0 to 3 on board 0 into the static handles. If any open fails, all
			// four results are shown and all four handles are closed, leaving the pre-open state.
			// Only full success starts the timer and enables the buttons.
			MC07_S_RESULT MC07_ResultX=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultY=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultZ=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultA=new MC07_S_RESULT(0);
			bool ret_X, ret_Y, ret_Z;
			bool ret_A=false;
			
			// Cleared first so that text from an earlier failure does not stay after a successful
			// open.
			label_Message.Text="";
			
			ret_X=MC07.BOpen(0,0,ref hDevX,ref MC07_ResultX);	/* device open */
			ret_Y=MC07.BOpen(0,1,ref hDevY,ref MC07_ResultY);	
			ret_Z=MC07.BOpen(0,2,ref hDevZ,ref MC07_ResultZ);
			ret_A=MC07.BOpen(0,3,ref hDevA,ref MC07_ResultA);
			

			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.BOpen()\r\n"
									+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								 	"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
									"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
									"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				// BClose runs on all four handles, including those that opened successfully.
				ret_X=MC07.BClose(hDevX,ref MC07_ResultX);
				ret_Y=MC07.BClose(hDevY,ref MC07_ResultY);
				ret_Z=MC07.BClose(hDevZ,ref MC07_ResultZ);
				ret_A=MC07.BClose(hDevA,ref MC07_ResultA);

			}
			else
			{
				timer1.Enabled=true;
				ButtonEnable();
			}
		}
		
		// ************************ Close Process ********************
		private void button_Close_Click(object sender, System.EventArgs e)
		{
			MC07_S_RESULT MC07_ResultX=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultY=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultZ=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultA=new MC07_S_RESULT(0);
			bool ret_X, ret_Y, ret_Z;
			bool ret_A=false;

			// The timer is stopped before BClose so that no tick reads an address through a handle
			// being closed.
			timer1.Enabled=false;
			ret_X=MC07.BClose(hDevX,ref MC07_ResultX);
			ret_Y=MC07.BClose(hDevY,ref MC07_ResultY);
			ret_Z=MC07.BClose(hDevZ,ref MC07_ResultZ);
			ret_A=MC07.BClose(hDevA,ref MC07_ResultA);
			
			// On failure the buttons stay as they were, so Close can be retried. On success the UI
			// returns to the FormMplInt_Load state.
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.BClose()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
							 	"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
			}
			
			else
			{
				label_MessageX.Text="";
				label_MessageY.Text="";
				label_MessageZ.Text="";
				label_MessageA.Text="";
				label_Message.Text="";
				button_CallBack.Enabled=false;
				button_Event.Enabled=false;
				button_SlowStop.Enabled=false;
				button_FastStop.Enabled=false;
				button_Open.Enabled=true;
				button_Close.Enabled=false;
				button_ClearError.Enabled=false;
				button_End.Enabled=true;
			}

		}
		
		// ************************ Clear Error Process ********************
		private void button_ClearError_Click(object sender, System.EventArgs e)
		{
			MC07_S_RESULT MC07_ResultX=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultY=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultZ=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultA=new MC07_S_RESULT(0);
			bool ret_X, ret_Y, ret_Z;
			bool ret_A=false;


			// Clears the error on all four axes, whichever one CheckStatus1 reported; every call
			// runs even if an earlier one fails.
			ret_X=MC07.ClrError(hDevX, ref MC07_ResultX);
			ret_Y=MC07.ClrError(hDevY, ref MC07_ResultY);
			ret_Z=MC07.ClrError(hDevZ, ref MC07_ResultZ);
			ret_A=MC07.ClrError(hDevA, ref MC07_ResultA);
			
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.ClrError()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
			}
			else
			{
				label_Message.Text="MC07_ClrError() succeed";
			}
		}
		
		// ************************ Application End Process ********************
		private void button_End_Click(object sender, System.EventArgs e)
		{
			// Exit ends the message loop; the event threads are background threads, so they do not
			// keep the process alive.
			Application.Exit();
		}
		
		// ************************ Slow Stop Process ********************
		private void button_SlowStop_Click(object sender, System.EventArgs e)
		{
			MC07_S_RESULT MC07_ResultX=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultY=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultZ=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultA=new MC07_S_RESULT(0);
			bool ret_X, ret_Y, ret_Z;
			bool ret_A=false;
			// 0xFE is sent to every axis, passed by ref as BWDriveCommand takes it. On failure all
			// four results are shown and ButtonEnable runs; on success the button state is left
			// unchanged.
			ushort CommandCode=0xFE;
	
			ret_X= MC07.BWDriveCommand(hDevX, ref CommandCode, ref MC07_ResultX);
			ret_Y= MC07.BWDriveCommand(hDevY, ref CommandCode, ref MC07_ResultY);
			ret_Z= MC07.BWDriveCommand(hDevZ, ref CommandCode, ref MC07_ResultZ);
			ret_A= MC07.BWDriveCommand(hDevA, ref CommandCode, ref MC07_ResultA);
			
	
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.BWDriveCommand(H'"+CommandCode.ToString("X")+")\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ButtonEnable();
			}
			
		}
		
		// ************************ Fast Stop Process ********************
		private void button_FastStop_Click(object sender, System.EventArgs e)
		{
			MC07_S_RESULT MC07_ResultX=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultY=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultZ=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultA=new MC07_S_RESULT(0);
			bool ret_X, ret_Y, ret_Z;
			bool ret_A=false;
			// Same flow as Slow Stop, with code 0xFF instead of 0xFE.
			ushort CommandCode=0xFF;

			ret_X= MC07.BWDriveCommand(hDevX, ref CommandCode, ref MC07_ResultX);
			ret_Y= MC07.BWDriveCommand(hDevY, ref CommandCode, ref MC07_ResultY);
			ret_Z= MC07.BWDriveCommand(hDevZ, ref CommandCode, ref MC07_ResultZ);
			ret_A= MC07.BWDriveCommand(hDevA, ref CommandCode, ref MC07_ResultA);

			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.BWDriveCommand(H'"+CommandCode.ToString("X")+")\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ButtonEnable();
			}

		}
		
		// ************************ Callback Process (2 Axis Interpolation) ********************
		private void button_CallBack_Click(object sender, System.EventArgs e)
		{
			// Runs the callback demonstration on the UI thread. It reads STATUS1, writes the setup
			// commands, sets interpolation, registers callbacks, opens interrupts, starts X, then
			// pumps messages until the callbacks report every axis done. Failures before interrupt
			// registration re-enable the buttons and return; later failures also run
			// ErrorOperation.
			MC07_S_RESULT MC07_ResultX=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultY=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultZ=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultA=new MC07_S_RESULT(0);
			ushort CommandCode;
			ushort Status1X=0;
			ushort Status1Y=0;
			ushort Status1Z=0;
			ushort Status1A=0;
										/* make the screen blank */
			label_MessageX.Text="";
			label_MessageY.Text="";
			label_MessageZ.Text="";
			label_MessageA.Text="";
			label_Message.Text="";
			
			// All flags start at 1 (idle) so that the wait loop only waits on axes that are
			// actually started; X goes to 0 once its drive command is accepted.
			DriveEndFlagX=1;
			DriveEndFlagY=1;
			DriveEndFlagZ=1;
			DriveEndFlagA=1;
			AbnormalEndFlag=0;

			uint ArgumentLength;
			bool ret_X, ret_Y, ret_Z;
			bool ret_A=false;
			
			// A failed read here returns before ButtonDisable, so the buttons keep their idle
			// state.
			ret_X= MC07.BRStatus1(hDevX, ref Status1X, ref MC07_ResultX);
			ret_Y= MC07.BRStatus1(hDevY, ref Status1Y, ref MC07_ResultY);
			ret_Z= MC07.BRStatus1(hDevZ, ref Status1Z, ref MC07_ResultZ);
			ret_A= MC07.BRStatus1(hDevA, ref Status1A, ref MC07_ResultA);
			
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.BRStatus1()\r\n"
						+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
						"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
						"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
						"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				return;
			}
			
			// The starting STATUS1 words are kept so that the abnormal-end summary has a value for
			// axes that never raise a ready interrupt.
			Status_X=Status1X;
			Status_Y=Status1Y;
			Status_Z=Status1Z;
			Status_A=Status1A;

			label_Message.Text="CallBack Int Demonstration Start";
			ButtonDisable();
			
			// Command 0x80 with a zero argument goes to all four axes before any other setup.
			CommandCode=0x80;
			ArgumentLength=0;
			ret_X= MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX);
			ret_Y= MC07.LWDrive(hDevY, CommandCode, ref ArgumentLength, ref MC07_ResultY);
			ret_Z= MC07.LWDrive(hDevZ, CommandCode, ref ArgumentLength, ref MC07_ResultZ);
			ret_A= MC07.LWDrive(hDevA, CommandCode, ref ArgumentLength, ref MC07_ResultA);
			
			// This failure comes after ButtonDisable, so ButtonEnable restores the idle state
			// before returning.
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+")\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}

												//X Axis motion condition setup
			CommandCode=0x88;	
			// Five setup commands go to X only, and each aborts on failure: 0x88, 0x89, 0x8A, 0x81
			// and 0x82 with 10000, 20000, 30000, 816 and 273 (0x2710, 0x4E20, 0x7530, 0x330,
			// 0x111). These are the same values button_Event_Click writes.
			ArgumentLength=0x2710;
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}
			
			CommandCode=0x89;
			ArgumentLength=0x4E20;
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}
			
			CommandCode=0x8A;
			ArgumentLength=0x7530;
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}

			CommandCode=0x81;
			ArgumentLength=0x0330;
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}

			
			CommandCode=0x82;
			ArgumentLength=0x0111;		
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}
   				
												/* INTERPOLATION */
			CommandCode=0x02;						/* speed magni. = x2 */
			ArgumentLength=0x0F00;					/* Decelerating distance(X) = 3840 pulse */
												/* pulse rate type I          */
			if(CheckStatus1(hDevX,0)==false)
			{
				ButtonEnable();
				return;
			}
			else
			{
				// The same 0x02 command and 0xF00 argument go to every axis, each only after
				// CheckStatus1 passes for that axis. A failed check returns at once, while the
				// LWDrive results are collected and judged together below.
				ret_X= MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX);
			}
			
			if(CheckStatus1(hDevY,1)==false)
			{
				ButtonEnable();
				return;
			}
			else
			{
				ret_Y= MC07.LWDrive(hDevY, CommandCode, ref ArgumentLength, ref MC07_ResultY);
			}
			
			if(CheckStatus1(hDevZ,2)==false)
			{
				ButtonEnable();
				return;
			}
			else
			{
				ret_Z= MC07.LWDrive(hDevZ, CommandCode, ref ArgumentLength, ref MC07_ResultZ);
			}

			if(CheckStatus1(hDevA,3)==false)
			{
				ButtonEnable();
				return;
			}
			else
			{
				ret_A= MC07.LWDrive(hDevA, CommandCode, ref ArgumentLength, ref MC07_ResultA);
			}
			
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+")\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}									
			
			
												/* X Axis interrupt Setup */
			if(MC07.SetIntCallBack(hDevX, 0x0100, XAdrIntCallBack, 0, ref MC07_ResultX)== false)
			{
				// Interrupt mask 0x0100 on X is handled by AdrIntCallBackX, which starts the next
				// axis. A failure here skips ErrorOperation, since nothing has been registered
				// yet.
				label_Message.Text="(X)It failed in MC07.SetIntCallBack(): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}
			
												/* Y Axis Int Setup */
			ret_X = MC07.SetIntCallBack(hDevX, 0x0001, XRdyIntCallBack, 0, ref MC07_ResultX);
			// Mask 0x0001 on each axis is handled by RdyIntCallBack. X gets a second registration
			// on the same device, and the fourth argument, 0 to 3, is the axis number
			// RdyIntCallBack switches on.
			ret_Y = MC07.SetIntCallBack(hDevY, 0x0001, YRdyIntCallBack, 1, ref MC07_ResultY);
			
			
			/* Z Axis Int Setup */
			ret_Z = MC07.SetIntCallBack(hDevZ, 0x0001, ZRdyIntCallBack, 2, ref MC07_ResultZ);
			
			
			/* A Axis Int Setup */
			ret_A = MC07.SetIntCallBack(hDevA, 0x0001, ARdyIntCallBack, 3, ref MC07_ResultA);
			
			// From here on a failure also runs ErrorOperation, undoing whatever registration or
			// opening has already happened on any axis.
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.SetIntCallBack()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}									

												/* Open */
			ret_X = MC07.OpenDevInt(hDevX, ref MC07_ResultX);
			ret_Y = MC07.OpenDevInt(hDevY, ref MC07_ResultY);
			ret_Z = MC07.OpenDevInt(hDevZ, ref MC07_ResultZ);
			ret_A = MC07.OpenDevInt(hDevA, ref MC07_ResultA);

			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.OpenDevInt()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}
			
												/* motion start */
			CommandCode=0x15;						/* Drive Parameter(1) = Other Setup */
			ArgumentLength=0xC350;					/* new absolute position(X)  = 50000 pulse */
												/* pulse rate type I */
			if(CheckStatus1(hDevX,0)==false)
			{
				ErrorOperation();
				ButtonEnable();
				return;
			}
			else if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}
			else
			{
				// Marking X as driving makes the wait loop below block. From here the callbacks
				// take over and chain Y, Z and A off X's address interrupts.
				DriveEndFlagX=0;
			}
												/* IT Waiting */
			do 
			{
				// DoEvents keeps the UI responsive and lets the stop buttons and the timer run
				// while the flags are polled. The loop exits only when all four flags read 1 at
				// the same moment; for example, X=1, Y=1, Z=1, A=0 keeps it spinning until A's
				// ready callback runs.
				Application.DoEvents();
				
			} while((DriveEndFlagX&DriveEndFlagY&DriveEndFlagZ&DriveEndFlagA)==0);

			// Any callback that set AbnormalEndFlag causes this summary, even if the other axes
			// ended normally; it shows each axis's last Status value in hex.
			if(AbnormalEndFlag==1)
			{
				label_Message.Text="Abnormanl End \r\n: X : Status1 = H'"+Status_X.ToString("X")+
					"\r\n: Y : Status1 = H'"+Status_Y.ToString("X")+
					"\r\n: Z : Status1 = H'"+Status_Z.ToString("X")+
					"\r\n: A : Status1 = H'"+Status_A.ToString("X");
			}
			else
			{
				label_Message.Text="CallBack Int Demonstration End";
			}
			
												/* close */
			ret_X = MC07.CloseDevInt(hDevX, ref MC07_ResultX);
			ret_Y = MC07.CloseDevInt(hDevY, ref MC07_ResultY);
			ret_Z = MC07.CloseDevInt(hDevZ, ref MC07_ResultZ);
			ret_A = MC07.CloseDevInt(hDevA, ref MC07_ResultA);

			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.CloseDevInt()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}

												/* Release */
			ret_X = MC07.ClearIntSet(hDevX, ref MC07_ResultX);
			ret_Y = MC07.ClearIntSet(hDevY, ref MC07_ResultY);
			ret_Z = MC07.ClearIntSet(hDevZ, ref MC07_ResultZ);
			ret_A = MC07.ClearIntSet(hDevA, ref MC07_ResultA);
			
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.ClearIntSet()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}	
			
			// Only a complete teardown reaches this point; the buttons are re-enabled for the next
			// run.
			ButtonEnable();

		}										/* end of private void button_CallBack_Click() */

		//************ X axis callback function *********
		private static void AdrIntCallBackX(Int32 Status, Int32 Dummy)
		{
			MC07_S_RESULT MC07_Result=new MC07_S_RESULT(0);
			ushort CommandCode;
			uint ArgumentLength;

	 		if((Status & 0x0001) != 0)				/* interrupt from the X axis */
			{
				
				CommandCode=0x15;					/* Drive Parameter(1) = Other Setup */
				ArgumentLength=0x00002710;			/* new absolute position(Y)  = 10000 pulse */
													/* pulse rate type I */
				if(CheckStatus1Int(hDevY)==false)
				{
					AbnormalEndFlag =1;
				}
				else if(MC07.LWDrive(hDevY, CommandCode, ref ArgumentLength, ref MC07_Result)==false)
				{
					AbnormalEndFlag=1;
				}
				else
				{
					DriveEndFlagY=0;
				}
			}
			else if((Status & 0x0002) != 0)			/* interrupt from the Y axis */
			{
				
				CommandCode=0x15;					/* Drive Parameter(1) = Other Setup */
				ArgumentLength=0x00002710;			/* new absolute position(Z)  = 10000 pulse */
													/* pulse rate type I */
				if(CheckStatus1Int(hDevZ)==false)
				{
					AbnormalEndFlag =1;
				}
				else if(MC07.LWDrive(hDevZ, CommandCode, ref ArgumentLength, ref MC07_Result)==false)
				{
					AbnormalEndFlag=1;
				}
				else
				{
					DriveEndFlagZ=0;
				}

			}
			else if((Status & 0x0004) != 0)			/* interrupt from the Z axis */
			{
				
				CommandCode=0x15;					/* Drive Parameter(1) = Other Setup */
				ArgumentLength=0x00002710;			/* new absolute position(A)  = 10000 pulse */
													/* pulse rate type I */
				if(CheckStatus1Int(hDevA)==false)
				{
					AbnormalEndFlag =1;
				}
				else if(MC07.LWDrive(hDevA, CommandCode, ref ArgumentLength, ref MC07_Result)==false)
				{
					AbnormalEndFlag=1;
				}
				else
				{
					DriveEndFlagA=0;
				}

			}

		}										/* end of private void AdrIntCallBackX() */


		//************ X/Y/Z/A axis callback function *********
		private static void RdyIntCallBack(Int32 Status, Int32 Axis)
		{
			if((Status & 0xF0) != 0)
			{											/* status1 bit 8-11 error */
				AbnormalEndFlag=1;
			}
			
			if(Axis==0)
			{
				Status_X=(uint)Status;
				DriveEndFlagX=1;
			}
			else if(Axis==1)
			{
				Status_Y=(uint)Status;
				DriveEndFlagY=1;
			}
			else if(Axis==2)
			{
				Status_Z=(uint)Status;
				DriveEndFlagZ=1;
			}
			else if(Axis==3)
			{
				Status_A=(uint)Status;
				DriveEndFlagA=1;
			}
			
		}											/* end of private void RdyIntCallBack() */


		// ***********************  Worker for Event ***************************
		public class AdrIntWorker
		{
			// This method will be called when the thread is started.
			public void DoWork()
			{
				// Event-mode counterpart of AdrIntCallBackX, run on ThreadAdrIntDriveControl. It
				// handles at most three address interrupts. Each time it waits on hAdrEvent, reads
				// the interrupt factor from X with mask 0x0100, and starts the axis named by the
				// first set bit with 0x15 and 0x2710. Any failure sets AbnormalEndFlag and ends
				// the thread, leaving later axes unstarted.
				MC07_S_RESULT MC07_Result=new MC07_S_RESULT(0);
				ushort CommandCode;
				uint ArgumentLength=0;
				uint DriveAxis=0;
				uint hIntDev=0;
			    
				for(ushort i=0; i<3; i++)
				{
					// wait the interrupt event
					while(!_shouldStop)
					{
						// The 10 ms timeout lets _shouldStop be noticed within about 10 ms.
						// Because the event is auto-reset, a successful wait also unsignals it for
						// the next interrupt.
						if(WIN32.WaitForSingleObject(FormMplInt.hAdrEvent, 10) == FormMplInt.WAIT_OBJECT_0)
						{
							break;
						}
					}

					// A stop request during the wait ends the worker without touching the board.
					if(_shouldStop)
						return;
				
					// get the interrupt status
					if(MC07.ReadIntStatus(FormMplInt.hDevX, 0x0100, ref DriveAxis, ref MC07_Result) == false)
					{
						FormMplInt.AbnormalEndFlag=1;
						return;
					}
			    
					if((DriveAxis & 0x00000001) != 0)
					{
						hIntDev = FormMplInt.hDevY;
					}
					else if((DriveAxis & 0x00000002) != 0)
					{
						hIntDev = FormMplInt.hDevZ;
					}
					else if((DriveAxis & 0x00000004) != 0)
					{
						hIntDev = FormMplInt.hDevA;
					}

					CommandCode=0x15;					/* Drive Parameter(1) = Other Setup */
					ArgumentLength=0x00002710;			/* new absolute position = 10000 pulse */
														/* pulse rate type I */
					// status check(STATUS1)
					if(FormMplInt.CheckStatus1Int(hIntDev)==false)
					{
						FormMplInt.AbnormalEndFlag=1;
						return;
					}
			
					if(MC07.LWDrive(hIntDev, CommandCode, ref ArgumentLength, ref MC07_Result)==false)
					{
						FormMplInt.AbnormalEndFlag=1;
						return;
					}
					else
					{
						// The flag is cleared only after LWDrive succeeds, using the same bit test
						// that chose hIntDev.
						if((DriveAxis & 0x00000001) != 0)
						{
							FormMplInt.DriveEndFlagY=0;
						}
						else if((DriveAxis & 0x00000002) != 0)
						{
							FormMplInt.DriveEndFlagZ=0;
						}
						else if((DriveAxis & 0x00000004) != 0)
						{
							FormMplInt.DriveEndFlagA=0;
						}

					}
				}
			}

			/// <summary>
			/// Only sets the flag; a caller must Join the thread to know the worker has left its
			/// wait loop.
			/// </summary>
			public void RequestStop()
			{
				_shouldStop = true;
			}

			// Volatile is used as hint to the compiler that this data
			// member will be accessed by multiple threads.
			private volatile bool _shouldStop;
		}

		

		// ***********************  Worker for Event ***************************
		public class XRdyIntWorker
		{
			// This method will be called when the thread is started.
			public void DoWork()
			{
				// Waits once for X's ready event, reads X's interrupt status with mask 0x0001, and
				// stores it in Status_X before setting DriveEndFlagX to 1. A failed read sets both
				// AbnormalEndFlag and DriveEndFlagX so that the UI wait loop still ends.
				MC07_S_RESULT MC07_Result=new MC07_S_RESULT(0);
				uint CommandCode=0;

				while(!_shouldStop)
				{
					// wait the interrupt event
					if(WIN32.WaitForSingleObject(FormMplInt.hXRdyEvent, 10) == FormMplInt.WAIT_OBJECT_0)
					{
						break;
					}

				}
				if(_shouldStop)
					return;
				   
				
				// get the interrupt status
				if(MC07.ReadIntStatus(FormMplInt.hDevX, 0x0001, ref CommandCode, ref MC07_Result) == false)
				{
					FormMplInt.AbnormalEndFlag=1;
					FormMplInt.DriveEndFlagX=1;
					return;
				}
			    
				if((CommandCode & 0x000000F0) != 0)
				{											/* status1 bit 8-11 error */
					// On error bits, the X worker stops the address worker, so no further axis is
					// started, and joins the other workers. A Y, Z or A worker is asked to stop
					// only when its flag is 1, meaning its axis is not driving. A worker whose
					// axis is driving is joined without a stop request, so it returns only after
					// its own ready event.
					FormMplInt.AdrIntWorkerObject.RequestStop();
					FormMplInt.ThreadAdrIntDriveControl.Join();
					if(FormMplInt.DriveEndFlagY == 1)
						FormMplInt.YRdyIntWorkerObject.RequestStop();
					FormMplInt.ThreadDriveControlY.Join();
					if(FormMplInt.DriveEndFlagZ == 1)
						FormMplInt.ZRdyIntWorkerObject.RequestStop();
					FormMplInt.ThreadDriveControlZ.Join();
					if(FormMplInt.DriveEndFlagA == 1)
						FormMplInt.ARdyIntWorkerObject.RequestStop();
					FormMplInt.ThreadDriveControlA.Join();

					FormMplInt.AbnormalEndFlag=1;
				}
					
				FormMplInt.Status_X=CommandCode;
				FormMplInt.DriveEndFlagX=1;		
			}

			public void RequestStop()
			{
				_shouldStop = true;
			}

			// Volatile is used as hint to the compiler that this data
			// member will be accessed by multiple threads.
			private volatile bool _shouldStop;
		}

		// ***********************  Worker for Event ***************************
		public class YRdyIntWorker
		{
			// This method will be called when the thread is started.
			public void DoWork()
			{
				// Same single wait, status read and flag update as XRdyIntWorker, for Y on
				// hYRdyEvent; on error bits it only sets AbnormalEndFlag and stops no other
				// worker.
				MC07_S_RESULT MC07_Result=new MC07_S_RESULT(0);
				uint CommandCode=0;
						
				while(!_shouldStop)
				{
					// wait the interrupt event
					if(WIN32.WaitForSingleObject(FormMplInt.hYRdyEvent, 10) == FormMplInt.WAIT_OBJECT_0)
					{
						break;
					}
				}
				if(_shouldStop)
					return;
				    
			
				// get the interrupt status
				if(MC07.ReadIntStatus(FormMplInt.hDevY, 0x0001, ref CommandCode, ref MC07_Result) == false)
				{
					FormMplInt.AbnormalEndFlag=1;
					FormMplInt.DriveEndFlagY=1;
					return;
				}
			    
				if((CommandCode & 0x000000F0) != 0)
				{											/* status1 bit 8-11 error */
					FormMplInt.AbnormalEndFlag=1;
				}
					
				FormMplInt.Status_Y=CommandCode;
				FormMplInt.DriveEndFlagY=1;		
			}

			public void RequestStop()
			{
				_shouldStop = true;
			}

			// Volatile is used as hint to the compiler that this data
			// member will be accessed by multiple threads.
			private volatile bool _shouldStop;
		}
		
		// ***********************  Worker for Event ***************************
		public class ZRdyIntWorker
		{
			// This method will be called when the thread is started.
			public void DoWork()
			{
				// Same flow as YRdyIntWorker, for Z on hZRdyEvent, writing Status_Z and
				// DriveEndFlagZ.
				MC07_S_RESULT MC07_Result=new MC07_S_RESULT(0);
				uint CommandCode=0;
						
				while(!_shouldStop)
				{
					// wait the interrupt event
					if(WIN32.WaitForSingleObject(FormMplInt.hZRdyEvent, 10) == FormMplInt.WAIT_OBJECT_0)
					{
						break;
					}
				}
				if(_shouldStop)
					return;
				    
			
				// get the interrupt status
				if(MC07.ReadIntStatus(FormMplInt.hDevZ, 0x0001, ref CommandCode, ref MC07_Result) == false)
				{
					FormMplInt.AbnormalEndFlag=1;
					FormMplInt.DriveEndFlagZ=1;
					return;
				}
			    
				if((CommandCode & 0x000000F0) != 0)
				{											/* status1 bit 8-11 error */
					FormMplInt.AbnormalEndFlag=1;
				}
					
				FormMplInt.Status_Z=CommandCode;
				FormMplInt.DriveEndFlagZ=1;		
			}

			public void RequestStop()
			{
				_shouldStop = true;
			}

			// Volatile is used as hint to the compiler that this data
			// member will be accessed by multiple threads.
			private volatile bool _shouldStop;
		}
		
		// ***********************  Worker for Event ***************************
		public class ARdyIntWorker
		{
			// This method will be called when the thread is started.
			public void DoWork()
			{
				// Same flow as YRdyIntWorker, for A on hARdyEvent, writing Status_A and
				// DriveEndFlagA.
				MC07_S_RESULT MC07_Result=new MC07_S_RESULT(0);
				uint CommandCode=0;
						
				while(!_shouldStop)
				{
					// wait the interrupt event
					if(WIN32.WaitForSingleObject(FormMplInt.hARdyEvent, 10) == FormMplInt.WAIT_OBJECT_0)
					{
						break;
					}
				}
				if(_shouldStop)
					return;
				    
			
				// get the interrupt status
				if(MC07.ReadIntStatus(FormMplInt.hDevA, 0x0001, ref CommandCode, ref MC07_Result) == false)
				{
					FormMplInt.AbnormalEndFlag=1;
					FormMplInt.DriveEndFlagA=1;
					return;
				}
			    
				if((CommandCode & 0x000000F0) != 0)
				{											/* status1 bit 8-11 error */
					FormMplInt.AbnormalEndFlag=1;
				}
					
				FormMplInt.Status_A=CommandCode;
				FormMplInt.DriveEndFlagA=1;		
			}

			public void RequestStop()
			{
				_shouldStop = true;
			}

			// Volatile is used as hint to the compiler that this data
			// member will be accessed by multiple threads.
			private volatile bool _shouldStop;
		}
		

		// ************ Event Process (2 Axis Interpolation) ****************
		private void button_Event_Click(object sender, System.EventArgs e)
		{
			// Event demonstration: the same setup, interpolation and start sequence as
			// button_CallBack_Click, but the board signals Win32 events and five background
			// threads turn them into the shared flags. The UI thread starts X, spawns the workers
			// and pumps messages until all flags are 1. It then stops and joins every worker
			// before closing the event handles and the interrupts.
			MC07_S_RESULT MC07_ResultX=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultY=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultZ=new MC07_S_RESULT(0);
			MC07_S_RESULT MC07_ResultA=new MC07_S_RESULT(0);
			ushort CommandCode;
			ushort Status1X=0;
			ushort Status1Y=0;
			ushort Status1Z=0;
			ushort Status1A=0;

										  /* make the screen blank */
			label_MessageX.Text="";
			label_MessageY.Text="";
			label_MessageZ.Text="";
			label_MessageA.Text="";
			label_Message.Text="";
			// Pumped once so the blanked labels repaint before the setup commands run.
			Application.DoEvents();
			
			DriveEndFlagX=1;
			DriveEndFlagY=1;
			DriveEndFlagZ=1;
			DriveEndFlagA=1;
			AbnormalEndFlag=0;

			uint ArgumentLength;
			bool ret_X, ret_Y, ret_Z;
			bool ret_A=false;

			ret_X= MC07.BRStatus1(hDevX, ref Status1X, ref MC07_ResultX);
			ret_Y= MC07.BRStatus1(hDevY, ref Status1Y, ref MC07_ResultY);
			ret_Z= MC07.BRStatus1(hDevZ, ref Status1Z, ref MC07_ResultZ);
			ret_A= MC07.BRStatus1(hDevA, ref Status1A, ref MC07_ResultA);
			
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.BRStatus1()\r\n"
						+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
						"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
						"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
						"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				return;
			}
			
			Status_X=Status1X;
			Status_Y=Status1Y;
			Status_Z=Status1Z;
			Status_A=Status1A;


			label_Message.Text="Event Int Demonstration Start";
			ButtonDisable();
			
			CommandCode=0x80;
			ArgumentLength=0;
			ret_X= MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX);
			ret_Y= MC07.LWDrive(hDevY, CommandCode, ref ArgumentLength, ref MC07_ResultY);
			ret_Z= MC07.LWDrive(hDevZ, CommandCode, ref ArgumentLength, ref MC07_ResultZ);
			ret_A= MC07.LWDrive(hDevA, CommandCode, ref ArgumentLength, ref MC07_ResultA);
			
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+")\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}

												
			CommandCode=0x88;						/* X Axis motion condition setup */	
			ArgumentLength=0x2710;					/* Pulse Rate = 10000 pulse/sec */
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}
			
			CommandCode=0x89;						/* Accelerating initial pulse rate */
			ArgumentLength=0x4E20;					/* = 20000 pulse/sec */
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}
			
			CommandCode=0x8A;						/* Decerating final pulse rate */	
			ArgumentLength=0x7530;					/* = 30000 pulse/sec */
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}

			CommandCode=0x81;						/* Accelerating rate = 816 pulse/sec/sec */
			ArgumentLength=0x330;
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}

			
			CommandCode=0x82;						/* Decelerating rate = 273 pulse/sec/sec */
			ArgumentLength=0x0111;
			if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}
   				
												/* interpolation */
			CommandCode=0x02;						/* speed magni. = 2 */
			ArgumentLength=0xF00;					/* Decelerating distance(X) = 3840 pulse */
												/* pulse rate type I          */

			if(CheckStatus1(hDevX,0)==false)
			{
				ButtonEnable();
				return;
			}
			else
			{
				ret_X= MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX);
			}
			
			if(CheckStatus1(hDevY,1)==false)
			{
				ButtonEnable();
				return;
			}
			else
			{
				ret_Y= MC07.LWDrive(hDevY, CommandCode, ref ArgumentLength, ref MC07_ResultY);
			}
			
			if(CheckStatus1(hDevZ,2)==false)
			{
				ButtonEnable();
				return;
			}
			else
			{
				ret_Z= MC07.LWDrive(hDevZ, CommandCode, ref ArgumentLength, ref MC07_ResultZ);
			}

			if(CheckStatus1(hDevA,3)==false)
			{
				ButtonEnable();
				return;
			}
			else
			{
				ret_A= MC07.LWDrive(hDevA, CommandCode, ref ArgumentLength, ref MC07_ResultA);
			}
			
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+")\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}									
										
												
			// Events are created only after the interpolation commands, so returns above this
			// point leave no event handles open.
			hAdrEvent = WIN32.CreateEvent(0, false, false, null);	/* autoreset, non signaled,no named */
													
																/* X Axis interrupt Setup */
			if(MC07.SetIntEvent(hDevX, 0x0100, hAdrEvent, ref MC07_ResultX)== false)
			{
				label_Message.Text="(X)It failed in MC07.SetIntEvent(): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ButtonEnable();
				return;
			}
																/* Y/Z/A Axis Int Setup */
			hXRdyEvent = WIN32.CreateEvent(0, false, false, null);
			hYRdyEvent = WIN32.CreateEvent(0, false, false, null);
			hZRdyEvent = WIN32.CreateEvent(0, false, false, null);
			hARdyEvent = WIN32.CreateEvent(0, false, false, null);

			// Mask 0x0001 on each axis signals that axis's own ready event, which the matching
			// ready worker watches.
			ret_X = MC07.SetIntEvent(hDevX, 0x0001, hXRdyEvent, ref MC07_ResultX);
			ret_Y = MC07.SetIntEvent(hDevY, 0x0001, hYRdyEvent, ref MC07_ResultY);
			ret_Z = MC07.SetIntEvent(hDevZ, 0x0001, hZRdyEvent, ref MC07_ResultZ);
			ret_A = MC07.SetIntEvent(hDevA, 0x0001, hARdyEvent, ref MC07_ResultA);
			
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.SetIntEvent()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}
												// Open
			ret_X = MC07.OpenDevInt(hDevX, ref MC07_ResultX);
			ret_Y = MC07.OpenDevInt(hDevY, ref MC07_ResultY);
			ret_Z = MC07.OpenDevInt(hDevZ, ref MC07_ResultZ);
			ret_A = MC07.OpenDevInt(hDevA, ref MC07_ResultA);

			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.OpenDevInt()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}
			
												/* motion start */
			CommandCode=0x15;						/* Drive Parameter(1) = Other Setup */
			ArgumentLength=0xC350;					/* new absolute position(X) = 50000 pulse */
													/* pulse rate type I */
			if(CheckStatus1(hDevX,0)==false)
			{
				ErrorOperation();
				ButtonEnable();
				return;
			}
			else if(MC07.LWDrive(hDevX, CommandCode, ref ArgumentLength, ref MC07_ResultX)==false)
			{
				label_Message.Text="(X)It failed in MC07.LWDrive(H'"+CommandCode.ToString("X")+"): MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}
			else
			{
				// X is marked driving before any thread starts. Workers are created only after X's
				// drive command is accepted, so failures above need no join. They are background
				// threads, so a pending wait cannot keep the process alive.
				DriveEndFlagX=0;	
												//create thread
				AdrIntWorkerObject = new AdrIntWorker();
				XRdyIntWorkerObject = new XRdyIntWorker();
				YRdyIntWorkerObject = new YRdyIntWorker();
				ZRdyIntWorkerObject = new ZRdyIntWorker();
				ARdyIntWorkerObject = new ARdyIntWorker();

				ThreadStart ThreadProcessDelegateAdrInt = new ThreadStart(AdrIntWorkerObject.DoWork);
				ThreadStart ThreadProcessDelegateXRdyInt = new ThreadStart(XRdyIntWorkerObject.DoWork);
				ThreadStart ThreadProcessDelegateYRdyInt = new ThreadStart(YRdyIntWorkerObject.DoWork);
				ThreadStart ThreadProcessDelegateZRdyInt = new ThreadStart(ZRdyIntWorkerObject.DoWork);
				ThreadStart ThreadProcessDelegateARdyInt = new ThreadStart(ARdyIntWorkerObject.DoWork);

				ThreadAdrIntDriveControl = new Thread(ThreadProcessDelegateAdrInt);
				ThreadDriveControlX =  new Thread(ThreadProcessDelegateXRdyInt);
				ThreadDriveControlY =  new Thread(ThreadProcessDelegateYRdyInt);
				ThreadDriveControlZ =  new Thread(ThreadProcessDelegateZRdyInt);
				ThreadDriveControlA =  new Thread(ThreadProcessDelegateARdyInt);

				ThreadAdrIntDriveControl.IsBackground = true;
				ThreadDriveControlX.IsBackground = true;
				ThreadDriveControlY.IsBackground = true;
				ThreadDriveControlZ.IsBackground = true;
				ThreadDriveControlA.IsBackground = true;

				ThreadAdrIntDriveControl.Start();
				ThreadDriveControlX.Start();
				ThreadDriveControlY.Start();
				ThreadDriveControlZ.Start();
				ThreadDriveControlA.Start();
			}

												/* IT Waiting */
			do 
			{
				Application.DoEvents();
				
			} while((DriveEndFlagX&DriveEndFlagY&DriveEndFlagZ&DriveEndFlagA)==0);
	
			Application.DoEvents();

			if(AbnormalEndFlag==1)
			{
				label_Message.Text="Abnormanl End \r\n: X : Status1 = H'"+Status_X.ToString("X")+
					"\r\n: Y : Status1 = H'"+Status_Y.ToString("X")+
					"\r\n: Z : Status1 = H'"+Status_Z.ToString("X")+
					"\r\n: A : Status1 = H'"+Status_A.ToString("X");
			}
			else
			{
				label_Message.Text="Event Int Demonstration End";
			}
			// A worker whose event never came still waits on it: all are stopped and joined
			// before the handles are closed.
			AdrIntWorkerObject.RequestStop();
			XRdyIntWorkerObject.RequestStop();
			YRdyIntWorkerObject.RequestStop();
			ZRdyIntWorkerObject.RequestStop();
			ARdyIntWorkerObject.RequestStop();
			ThreadAdrIntDriveControl.Join();
			ThreadDriveControlX.Join();
			ThreadDriveControlY.Join();
			ThreadDriveControlZ.Join();
			ThreadDriveControlA.Join();
												/* close event handle */
			
			WIN32.CloseHandle(hAdrEvent);
			WIN32.CloseHandle(hXRdyEvent);
			WIN32.CloseHandle(hYRdyEvent);
			WIN32.CloseHandle(hZRdyEvent);
			WIN32.CloseHandle(hARdyEvent);

												/* close */
			ret_X = MC07.CloseDevInt(hDevX, ref MC07_ResultX);
			ret_Y = MC07.CloseDevInt(hDevY, ref MC07_ResultY);
			ret_Z = MC07.CloseDevInt(hDevZ, ref MC07_ResultZ);
			ret_A = MC07.CloseDevInt(hDevA, ref MC07_ResultA);

			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.CloseDevInt()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}

												/* release */
			ret_X = MC07.ClearIntSet(hDevX, ref MC07_ResultX);
			ret_Y = MC07.ClearIntSet(hDevY, ref MC07_ResultY);
			ret_Z = MC07.ClearIntSet(hDevZ, ref MC07_ResultZ);
			ret_A = MC07.ClearIntSet(hDevA, ref MC07_ResultA);
			
			if((ret_X==false)|(ret_Y==false)|(ret_Z==false)|(ret_A==false))
			{
				label_Message.Text="It failed in MC07.ClearIntSet()\r\n"
								+": X : MC07_Result(1)="+MC07_ResultX.MC07_Result[1].ToString()+
								"\r\n: Y : MC07_Result(1)="+MC07_ResultY.MC07_Result[1].ToString()+
								"\r\n: Z : MC07_Result(1)="+MC07_ResultZ.MC07_Result[1].ToString()+
								"\r\n: A : MC07_Result(1)="+MC07_ResultA.MC07_Result[1].ToString();
				ErrorOperation();
				ButtonEnable();
				return;
			}			
			
			ButtonEnable();


		}										/* end of private void button_Event_Click() */

		/// <summary>
		/// Designer disposal, which releases the container holding timer1. Device handles and
		/// interrupts are not touched here; button_Close_Click releases the handles.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required Method for Designer support - do not modify
		/// the contents of this method with the code editor
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.label_X = new System.Windows.Forms.Label();
			this.label_Y = new System.Windows.Forms.Label();
			this.label_Z = new System.Windows.Forms.Label();
			this.label_A = new System.Windows.Forms.Label();
			this.label_MessageX = new System.Windows.Forms.Label();
			this.label_MessageY = new System.Windows.Forms.Label();
			this.label_MessageZ = new System.Windows.Forms.Label();
			this.label_MessageA = new System.Windows.Forms.Label();
			this.label_Message = new System.Windows.Forms.Label();
			this.button_CallBack = new System.Windows.Forms.Button();
			this.button_Event = new System.Windows.Forms.Button();
			this.button_SlowStop = new System.Windows.Forms.Button();
			this.button_FastStop = new System.Windows.Forms.Button();
			this.button_Open = new System.Windows.Forms.Button();
			this.button_Close = new System.Windows.Forms.Button();
			this.button_ClearError = new System.Windows.Forms.Button();
			this.button_End = new System.Windows.Forms.Button();
			this.timer1 = new System.Windows.Forms.Timer(this.components);
			this.SuspendLayout();
			// 
			// label_X
			// 
			this.label_X.Location = new System.Drawing.Point(32, 22);
			this.label_X.Name = "label_X";
			this.label_X.Size = new System.Drawing.Size(100, 15);
			this.label_X.TabIndex = 0;
			this.label_X.Text = "X";
			this.label_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// label_Y
			// 
			this.label_Y.Location = new System.Drawing.Point(160, 22);
			this.label_Y.Name = "label_Y";
			this.label_Y.Size = new System.Drawing.Size(100, 15);
			this.label_Y.TabIndex = 1;
			this.label_Y.Text = "Y";
			this.label_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// label_Z
			// 
			this.label_Z.Location = new System.Drawing.Point(288, 22);
			this.label_Z.Name = "label_Z";
			this.label_Z.Size = new System.Drawing.Size(96, 15);
			this.label_Z.TabIndex = 2;
			this.label_Z.Text = "Z";
			this.label_Z.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// label_A
			// 
			this.label_A.Location = new System.Drawing.Point(416, 22);
			this.label_A.Name = "label_A";
			this.label_A.Size = new System.Drawing.Size(96, 15);
			this.label_A.TabIndex = 3;
			this.label_A.Text = "A";
			this.label_A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// label_MessageX
			// 
			this.label_MessageX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_MessageX.Location = new System.Drawing.Point(24, 37);
			this.label_MessageX.Name = "label_MessageX";
			this.label_MessageX.Size = new System.Drawing.Size(112, 22);
			this.label_MessageX.TabIndex = 4;
			this.label_MessageX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// label_MessageY
			// 
			this.label_MessageY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_MessageY.Location = new System.Drawing.Point(152, 37);
			this.label_MessageY.Name = "label_MessageY";
			this.label_MessageY.Size = new System.Drawing.Size(112, 22);
			this.label_MessageY.TabIndex = 5;
			this.label_MessageY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// label_MessageZ
			// 
			this.label_MessageZ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_MessageZ.Location = new System.Drawing.Point(280, 37);
			this.label_MessageZ.Name = "label_MessageZ";
			this.label_MessageZ.Size = new System.Drawing.Size(112, 22);
			this.label_MessageZ.TabIndex = 6;
			this.label_MessageZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// label_MessageA
			// 
			this.label_MessageA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_MessageA.Location = new System.Drawing.Point(408, 37);
			this.label_MessageA.Name = "label_MessageA";
			this.label_MessageA.Size = new System.Drawing.Size(112, 22);
			this.label_MessageA.TabIndex = 7;
			this.label_MessageA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// label_Message
			// 
			this.label_Message.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.label_Message.Location = new System.Drawing.Point(24, 64);
			this.label_Message.Name = "label_Message";
			this.label_Message.Size = new System.Drawing.Size(496, 77);
			this.label_Message.TabIndex = 8;
			this.label_Message.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// button_CallBack
			// 
			this.button_CallBack.Location = new System.Drawing.Point(24, 155);
			this.button_CallBack.Name = "button_CallBack";
			this.button_CallBack.Size = new System.Drawing.Size(348, 30);
			this.button_CallBack.TabIndex = 9;
			this.button_CallBack.Text = "CallBack";
			this.button_CallBack.UseVisualStyleBackColor = true;
			this.button_CallBack.Click += new System.EventHandler(this.button_CallBack_Click);
			// 
			// button_Event
			// 
			this.button_Event.Location = new System.Drawing.Point(24, 198);
			this.button_Event.Name = "button_Event";
			this.button_Event.Size = new System.Drawing.Size(348, 30);
			this.button_Event.TabIndex = 10;
			this.button_Event.Text = "Event";
			this.button_Event.UseVisualStyleBackColor = true;
			this.button_Event.Click += new System.EventHandler(this.button_Event_Click);
			// 
			// button_SlowStop
			// 
			this.button_SlowStop.Location = new System.Drawing.Point(24, 241);
			this.button_SlowStop.Name = "button_SlowStop";
			this.button_SlowStop.Size = new System.Drawing.Size(171, 29);
			this.button_SlowStop.TabIndex = 11;
			this.button_SlowStop.Text = "Slow Stop";
			this.button_SlowStop.UseVisualStyleBackColor = true;
			this.button_SlowStop.Click += new System.EventHandler(this.button_SlowStop_Click);
			// 
			// button_FastStop
			// 
			this.button_FastStop.Location = new System.Drawing.Point(201, 241);
			this.button_FastStop.Name = "button_FastStop";
			this.button_FastStop.Size = new System.Drawing.Size(171, 29);
			this.button_FastStop.TabIndex = 12;
			this.button_FastStop.Text = "Fast Stop";
			this.button_FastStop.UseVisualStyleBackColor = true;
			this.button_FastStop.Click += new System.EventHandler(this.button_FastStop_Click);
			// 
			// button_Open
			// 
			this.button_Open.Location = new System.Drawing.Point(378, 155);
			this.button_Open.Name = "button_Open";
			this.button_Open.Size = new System.Drawing.Size(142, 29);
			this.button_Open.TabIndex = 13;
			this.button_Open.Text = "Open";
			this.button_Open.UseVisualStyleBackColor = true;
			this.button_Open.Click += new System.EventHandler(this.button_Open_Click);
			// 
			// button_Close
			// 
			this.button_Close.Location = new System.Drawing.Point(378, 198);
			this.button_Close.Name = "button_Close";
			this.button_Close.Size = new System.Drawing.Size(142, 29);
			this.button_Close.TabIndex = 14;
			this.button_Close.Text = "Close";
			this.button_Close.UseVisualStyleBackColor = true;
			this.button_Close.Click += new System.EventHandler(this.button_Close_Click);
			// 
			// button_ClearError
			// 
			this.button_ClearError.Location = new System.Drawing.Point(378, 241);
			this.button_ClearError.Name = "button_ClearError";
			this.button_ClearError.Size = new System.Drawing.Size(142, 29);
			this.button_ClearError.TabIndex = 15;
			this.button_ClearError.Text = "Clear Error";
			this.button_ClearError.UseVisualStyleBackColor = true;
			this.button_ClearError.Click += new System.EventHandler(this.button_ClearError_Click);
			// 
			// button_End
			// 
			this.button_End.Location = new System.Drawing.Point(378, 284);
			this.button_End.Name = "button_End";
			this.button_End.Size = new System.Drawing.Size(142, 29);
			this.button_End.TabIndex = 16;
			this.button_End.Text = "End";
			this.button_End.UseVisualStyleBackColor = true;
			this.button_End.Click += new System.EventHandler(this.button_End_Click);
			// 
			// timer1
			// 
			this.timer1.Interval = 20;
			this.timer1.Tick += new System.EventHandler(this.timer1_Tick_1);
			// 
			// FormMplInt
			// 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
			this.ClientSize = new System.Drawing.Size(544, 326);
			this.Controls.Add(this.button_End);
			this.Controls.Add(this.button_ClearError);
			this.Controls.Add(this.button_Close);
			this.Controls.Add(this.button_Open);
			this.Controls.Add(this.button_FastStop);
			this.Controls.Add(this.button_SlowStop);
			this.Controls.Add(this.button_Event);
			this.Controls.Add(this.button_CallBack);
			this.Controls.Add(this.label_Message);
			this.Controls.Add(this.label_MessageA);
			this.Controls.Add(this.label_MessageZ);
			this.Controls.Add(this.label_MessageY);
			this.Controls.Add(this.label_MessageX);
			this.Controls.Add(this.label_A);
			this.Controls.Add(this.label_Z);
			this.Controls.Add(this.label_Y);
			this.Controls.Add(this.label_X);
			this.Name = "FormMplInt";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "MPL-31/PCIW64 Int Sample Program";
			this.Load += new System.EventHandler(this.FormMplInt_Load);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
