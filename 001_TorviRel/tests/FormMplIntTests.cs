/*
 * Drives FormMplInt through its real controls. Each test gets a new form, which the constructor
 * shows and Dispose closes. Controls are found by name anywhere in the control tree, and buttons
 * are pressed with PerformClick. Tests assert right after clicking a demo button, so the demo
 * finishes inside that click. Stop buttons are therefore queued on a one-shot 200 ms timer, which
 * fires while the demo pumps messages. Parallel execution is off for the assembly, so tests never
 * run their forms at the same time.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using TorviRel;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// FormMplInt as the program runs it: created, shown and clicked through its controls, on the
/// board stand-in and the kernel32 stand-in of stubs/.
/// </summary>
public class FormMplIntTests : IDisposable
{
	readonly FormMplInt form = new FormMplInt();

	public FormMplIntTests()
	{
		form.Show();
	}

	public void Dispose()
	{
		form.Close();
	}

	Control Ctl(string name)
	{
		// Find with true searches nested containers too; indexing [0] throws
		// IndexOutOfRangeException when no control has that name, so a misspelt name fails the
		// test instead of yielding null.
		return form.Controls.Find(name, true)[0];
	}

	void Click(string name)
	{
		((Button)Ctl(name)).PerformClick();
	}

	/// <summary>Clicks a button from a timer, so that it runs inside a demo's wait loop.</summary>
	void ClickLater(string name)
	{
		// A WinForms timer ticks on the UI thread, so this click lands only while a handler is
		// pumping messages; Stop inside the tick keeps it to a single click.
		Timer t = new Timer();
		t.Interval = 200;
		t.Tick += delegate { t.Stop(); Click(name); };
		t.Start();
	}

	/// <summary>Lets the 20 ms address timer run.</summary>
	static void Pump()
	{
		Stopwatch watch = Stopwatch.StartNew();
		// Handling messages for 200 ms covers about ten ticks of the 20 ms timer, so the address
		// labels show current values before they are read.
		while (watch.ElapsedMilliseconds < 200)
			Application.DoEvents();
	}

	void AssertAddresses(string x, string y, string z, string a)
	{
		Pump();
		Assert.Equal(new[] { x, y, z, a }, new[] { Ctl("label_MessageX").Text, Ctl("label_MessageY").Text, Ctl("label_MessageZ").Text, Ctl("label_MessageA").Text });
	}

	[Fact]
	public void StartsWithOnlyOpenAndEnd()
	{
		Assert.True(Ctl("button_Open").Enabled);
		Assert.True(Ctl("button_End").Enabled);
		Assert.False(Ctl("button_Close").Enabled);
		Assert.False(Ctl("button_CallBack").Enabled);
		Assert.False(Ctl("button_Event").Enabled);
	}

	[Fact]
	public void OpenShowsFourAddressesAndCloseRestoresStart()
	{
		Click("button_Open");
		Assert.Equal("", Ctl("label_Message").Text);
		Pump();
		Assert.NotEqual("", Ctl("label_MessageA").Text);
		Click("button_ClearError");
		Assert.Equal("MC07_ClrError() succeed", Ctl("label_Message").Text);
		Click("button_Close");
		Assert.Equal("", Ctl("label_MessageX").Text);
		Assert.True(Ctl("button_Open").Enabled);
		Assert.False(Ctl("button_CallBack").Enabled);
	}

	[Fact]
	public void CallBackDemoChainsTheFourAxes()
	{
		Click("button_Open");
		Click("button_CallBack");
		Assert.Equal("CallBack Int Demonstration End", Ctl("label_Message").Text);
		// After the chained run, X is expected at 50,000 and the other three axes at 10,000.
		AssertAddresses("50,000", "10,000", "10,000", "10,000");
		Assert.True(Ctl("button_CallBack").Enabled);
	}

	[Fact]
	public void EventDemoChainsTheFourAxesTwice()
	{
		Click("button_Open");
		// A second run checks that the event demo can start again after it has ended once.
		for (int run = 0; run < 2; run++)
		{
			Click("button_Event");
			Assert.Equal("Event Int Demonstration End", Ctl("label_Message").Text);
			AssertAddresses("50,000", "10,000", "10,000", "10,000");
		}
	}

	[Fact]
	public void SlowStopEndsTheCallBackDemoAbnormally()
	{
		Click("button_Open");
		// The timer is started before the click because the click does not return until the demo
		// ends; a slow stop is expected to show Status1 H'40.
		ClickLater("button_SlowStop");
		Click("button_CallBack");
		Assert.StartsWith("Abnormanl End \r\n: X : Status1 = H'40", Ctl("label_Message").Text);
		Assert.True(Ctl("button_CallBack").Enabled);
	}

	[Fact]
	public void FastStopEndsTheEventDemoAbnormally()
	{
		Click("button_Open");
		ClickLater("button_FastStop");
		Click("button_Event");
		Assert.StartsWith("Abnormanl End \r\n: X : Status1 = H'80", Ctl("label_Message").Text);
		Assert.True(Ctl("button_Event").Enabled);
	}

	[Fact]
	public void EndClosesTheWindow()
	{
		Click("button_End");
		// DoEvents lets the close triggered by End be processed before Visible is checked.
		Application.DoEvents();
		Assert.False(form.Visible);
	}
}
