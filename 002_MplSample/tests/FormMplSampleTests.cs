/*
 * Exercises FormMplSample end to end. Each test creates and shows a new form, clicks buttons
 * through the form's accessible fields, and closes the form in Dispose. Drive buttons do not
 * return until the motion ends, so stop buttons are clicked from a one-shot 200 ms timer that
 * fires inside the drive's wait loop. Handle reads the form's static handle fields by reflection,
 * letting a test call MC07 directly to confirm that closing the window released the device and
 * ports. Parallel execution is off, so only one form talks to the board at a time.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using MplSample;
using WELDAREX;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// FormMplSample as the program runs it: created, shown and clicked, on the board stand-in of stubs/.
/// </summary>
public class FormMplSampleTests : IDisposable
{
	readonly FormMplSample form = new FormMplSample();

	public FormMplSampleTests()
	{
		form.Show();
	}

	public void Dispose()
	{
		form.Close();
	}

	/// <summary>Clicks a button from a timer, so that it runs inside a drive's wait loop.</summary>
	static void ClickLater(Button button)
	{
		// The tick runs on the UI thread, so the click happens only while the drive handler pumps
		// messages; t.Stop() in the tick keeps it to one click.
		Timer t = new Timer();
		t.Interval = 200;
		t.Tick += delegate { t.Stop(); button.PerformClick(); };
		t.Start();
	}

	static uint Handle(string name)
	{
		// GetField returns null for a wrong name or a non-static field, and GetValue then throws
		// NullReferenceException. The unboxing cast throws InvalidCastException unless the field
		// holds a uint.
		return (uint)typeof(FormMplSample).GetField(name, BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);
	}

	[Fact]
	public void StartsWithOnlyOpenAndEnd()
	{
		Assert.True(form.button_Open.Enabled);
		Assert.False(form.button_Close.Enabled);
		Assert.False(form.button_Cw_Index.Enabled);
		Assert.Equal("Please open the device.", form.label_NowAddress.Text);
		Assert.Equal("Please open General-purpose IO.", form.label_Message_GenIO.Text);
	}

	[Fact]
	public void OpenShowsAddressAndCloseRestoresStart()
	{
		form.button_Open.PerformClick();
		Assert.Equal("", form.label_Message.Text);
		// The address may carry a minus sign and thousands separators, so the parse allows both;
		// only the format is checked here, not the value.
		Assert.True(int.TryParse(form.label_NowAddress.Text, System.Globalization.NumberStyles.AllowThousands | System.Globalization.NumberStyles.AllowLeadingSign, null, out _));
		Assert.True(form.button_Cw_Index.Enabled);
		form.button_Close.PerformClick();
		Assert.Equal("Please open the device.", form.label_NowAddress.Text);
		Assert.True(form.button_Open.Enabled);
		Assert.False(form.button_Cw_Index.Enabled);
	}

	[Fact]
	public void ResetSetsAddressToZero()
	{
		form.button_Open.PerformClick();
		form.button_Cw_Index.PerformClick();
		// Reset is expected to show 0 even after an index move has shifted the address away from
		// it.
		form.button_Reset.PerformClick();
		Assert.Equal("0", form.label_NowAddress.Text);
	}

	[Fact]
	public void DataSetWritesTheSettings()
	{
		form.button_Open.PerformClick();
		form.button_DataSet.PerformClick();
		Assert.Equal("DATA SET Succeed", form.label_Message.Text);
	}

	[Fact]
	public void IndexDrivesMove3000EachWay()
	{
		form.button_Open.PerformClick();
		// Resetting first makes the moves count from 0: one CW index gives 3,000, then two CCW
		// indexes give 3,000 - 6,000 = -3,000.
		form.button_Reset.PerformClick();
		form.button_Cw_Index.PerformClick();
		Assert.Equal("3,000", form.label_NowAddress.Text);
		Assert.Equal("Drive ended.", form.label_Message.Text);
		form.button_Ccw_Index.PerformClick();
		form.button_Ccw_Index.PerformClick();
		Assert.Equal("-3,000", form.label_NowAddress.Text);
		Assert.Equal("Drive ended.", form.label_Message.Text);
	}

	[Fact]
	public void ScanPlusEndsOnFastStop()
	{
		form.button_Open.PerformClick();
		form.button_Reset.PerformClick();
		ClickLater(form.button_FastStop);
		form.button_Cw_Scan.PerformClick();
		Assert.Equal("FSSTOP was input.", form.label_Message.Text);
		// The scan was stopped partway, so the address is expected to be positive and nonzero.
		Assert.DoesNotContain("-", form.label_NowAddress.Text);
		Assert.NotEqual("0", form.label_NowAddress.Text);
	}

	[Fact]
	public void ScanMinusEndsOnSlowStop()
	{
		form.button_Open.PerformClick();
		form.button_Reset.PerformClick();
		ClickLater(form.button_SlowStop);
		form.button_Ccw_Scan.PerformClick();
		Assert.Equal("SLSTOP was input.", form.label_Message.Text);
		Assert.StartsWith("-", form.label_NowAddress.Text);
	}

	[Fact]
	public void LimitLatchesAnErrorUntilClearError()
	{
		form.button_Open.PerformClick();
		form.button_Reset.PerformClick();
		// MC07_LIMIT is set only around the scan and cleared in finally, so later tests scan
		// without it; the scan is expected to stop at 2,000 with a LIMIT message.
		Environment.SetEnvironmentVariable("MC07_LIMIT", "2000");
		try
		{
			form.button_Cw_Scan.PerformClick();
		}
		finally
		{
			Environment.SetEnvironmentVariable("MC07_LIMIT", null);
		}
		Assert.Equal("LIMIT was input.", form.label_Message.Text);
		Assert.Equal("2,000", form.label_NowAddress.Text);
		// With the limit error latched, a drive is refused, the message shows the status, and the
		// address stays at 2,000.
		form.button_Ccw_Index.PerformClick();
		Assert.StartsWith("STATUS1 ERROR = 1 : ERROR STATUS = H'1", form.label_Message.Text);
		Assert.Equal("2,000", form.label_NowAddress.Text);
		form.button_ClrError.PerformClick();
		Assert.Equal("MC07.ClrError() succeed", form.label_Message.Text);
		// After ClrError the same drive runs: 2,000 - 3,000 = -1,000.
		form.button_Ccw_Index.PerformClick();
		Assert.Equal("-1,000", form.label_NowAddress.Text);
		Assert.Equal("Drive ended.", form.label_Message.Text);
	}

	[Fact]
	public void OrgReturnsToZero()
	{
		form.button_Open.PerformClick();
		form.button_Cw_Index.PerformClick();
		form.button_Org.PerformClick();
		Assert.Equal("0", form.label_NowAddress.Text);
		Assert.Equal("Drive ended.", form.label_Message.Text);
	}

	[Fact]
	public void OrgStoppedShowsTheStopFromTheOriginStatus()
	{
		form.button_Open.PerformClick();
		form.button_Reset.PerformClick();
		// Four CW indexes put the axis at 4 × 3,000 = 12,000, giving the origin return a long path
		// for the delayed slow stop to interrupt.
		for (int i = 0; i < 4; i++)
			form.button_Cw_Index.PerformClick();
		ClickLater(form.button_SlowStop);
		form.button_Org.PerformClick();
		Assert.Equal("SLSTOP was input.", form.label_Message.Text);
		Assert.NotEqual("0", form.label_NowAddress.Text);
	}

	[Fact]
	public void RtnDrivesToZero()
	{
		form.button_Open.PerformClick();
		form.button_Cw_Index.PerformClick();
		form.button_Rtn.PerformClick();
		Assert.Equal("0", form.label_NowAddress.Text);
		Assert.Equal("Drive ended.", form.label_Message.Text);
	}

	[Fact]
	public void DemoEndsAtZero()
	{
		form.button_Open.PerformClick();
		form.button_Cw_Index.PerformClick();
		form.button_Demo.PerformClick();
		Assert.Equal("0", form.label_NowAddress.Text);
		Assert.Equal("Drive ended.", form.label_Message.Text);
		Assert.True(form.button_Demo.Enabled);
	}

	[Fact]
	public void OutputsToggleAndReadBackThroughTheInputs()
	{
		// Opening the ports shows every output and input as OFF. Each GenOut1 click toggles output
		// 1, and reading the inputs is expected to show only input 1 ON while output 1 is ON.
		form.button_OpenGenIO.PerformClick();
		Assert.Equal("OFF", form.label_GenOut1.Text);
		Assert.Equal("OFF", form.label_GenIn1.Text);
		form.button_GenOut1.PerformClick();
		Assert.Equal("ON", form.label_GenOut1.Text);
		Assert.Equal("OFF", form.label_GenOut0.Text);
		form.button_ReadGenIn0.PerformClick();
		Assert.Equal("ON", form.label_GenIn1.Text);
		Assert.Equal("OFF", form.label_GenIn2.Text);
		form.button_GenOut1.PerformClick();
		Assert.Equal("OFF", form.label_GenOut1.Text);
		form.button_CloseGenIO.PerformClick();
		Assert.Equal("", form.label_GenOut1.Text);
		Assert.True(form.button_OpenGenIO.Enabled);
	}

	[Fact]
	public void ClosingTheWindowClosesDeviceAndPorts()
	{
		// These are test-owned buffers for the direct MC07 calls below.
		MC07_S_RESULT result = new MC07_S_RESULT(0);
		ushort status = 0;
		form.button_Open.PerformClick();
		form.button_OpenGenIO.PerformClick();
		// The call succeeds while the device is open. After form.Close, the same handle values are
		// expected to fail for the device and both ports; the fields are static, so they can still
		// be read after the form closes.
		Assert.True(MC07.BRStatus1(Handle("hDev"), ref status, ref result));
		form.Close();
		Assert.False(MC07.BRStatus1(Handle("hDev"), ref status, ref result));
		Assert.False(MC07.BPortIn(Handle("hInPort1"), ref status, ref result));
		Assert.False(MC07.BPortIn(Handle("hOutPort1"), ref status, ref result));
	}

	[Fact]
	public void EndClosesTheWindow()
	{
		((Button)form.Controls.Find("button_End", true)[0]).PerformClick();
		// DoEvents lets the close triggered by End be processed before Visible is checked.
		Application.DoEvents();
		Assert.False(form.Visible);
	}
}
