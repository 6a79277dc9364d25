<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Smp as the program runs it: created, shown and clicked, on the board stand-in of stubs/.
''' </summary>
Public Class SmpTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new SmpTests for each test, so every test gets its own freshly shown Smp, and
    ''' Dispose closes it afterwards. A test that leaves a drive, error or port open does not carry
    ''' it into the next test.
    ''' </summary>
    ReadOnly form As New Smp()

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    Private Function Ctl(name As String) As Control
        ' Find searches nested containers too and takes the first match. A misspelt name fails
        ' here with an index error, not with a failed assertion.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Sub Click(name As String)
        CType(Ctl(name), Button).PerformClick()
    End Sub

    ''' <summary>Clicks a button from a timer, so that it runs inside a drive's wait loop.</summary>
    Private Sub ClickLater(name As String)
        ' This is a WinForms timer, so Tick is raised only while messages are pumped. The click
        ' therefore lands in the middle of a blocking drive, not after it.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' The timer is stopped before clicking because the clicked handler
                               ' may pump messages. Without this, a second tick could click the
                               ' button again.
                               t.Stop()
                               Click(name)
                           End Sub
        t.Start()
    End Sub

    Private Function Address() As String
        Return Ctl("Label_NowAddress").Text
    End Function

    Private Function Message() As String
        Return Ctl("Label_Message").Text
    End Function

    Private Function Field(name As String) As Integer
        ' Reads a private instance field of Smp by reflection. A wrong name makes GetField return
        ' Nothing, so the test fails with a null reference.
        Return CInt(GetType(Smp).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
    End Function

    <Fact>
    Public Sub StartsWithOnlyOpenAndEnd()
        Assert.True(Ctl("Button_Open").Enabled)
        Assert.True(Ctl("Button_End").Enabled)
        Assert.False(Ctl("Button_Close").Enabled)
        Assert.False(Ctl("Button_Cw_Index").Enabled)
        Assert.Equal("Please open the device.", Address())
        Assert.Equal("Please open General-purpose IO.", Ctl("Label_Message_GenIO").Text)
    End Sub

    <Fact>
    Public Sub OpenShowsAddressAndCloseRestoresStart()
        Click("Button_Open")
        Assert.Equal("", Message())
        ' The address after opening is only required to be an integer. The tests expect it to be 0
        ' only after Reset.
        Assert.True(Integer.TryParse(Address(), Nothing))
        Assert.True(Ctl("Button_Cw_Index").Enabled)
        Click("Button_Close")
        Assert.Equal("Please open the device.", Address())
        Assert.True(Ctl("Button_Open").Enabled)
        Assert.False(Ctl("Button_Cw_Index").Enabled)
    End Sub

    <Fact>
    Public Sub ResetSetsAddressToZero()
        Click("Button_Open")
        Click("Button_Cw_Index")
        Click("Button_Reset")
        Assert.Equal("0", Address())
    End Sub

    <Fact>
    Public Sub DataSetWritesTheSettings()
        Click("Button_Open")
        Click("Button_DataSet")
        Assert.Equal("DATA SET Succeed", Message())
    End Sub

    <Fact>
    Public Sub IndexDrivesMove3000EachWay()
        Click("Button_Open")
        ' Reset first so the expected numbers hold: 0 + 3000 = 3000, then 3000 − 3000 − 3000 =
        ' −3000.
        Click("Button_Reset")
        Click("Button_Cw_Index")
        Assert.Equal("3000", Address())
        Assert.Equal("Drive ended.", Message())
        Click("Button_Ccw_Index")
        Click("Button_Ccw_Index")
        Assert.Equal("-3000", Address())
        Assert.Equal("Drive ended.", Message())
    End Sub

    <Fact>
    Public Sub ScanPlusEndsOnFastStop()
        Click("Button_Open")
        Click("Button_Reset")
        ' The stop is scheduled before the scan click because Click does not return until the
        ' drive has ended.
        ClickLater("Button_FastStop")
        Click("Button_Cw_Scan")
        Assert.Equal("FSSTOP was input.", Message())
        ' The scan ran from 0 in the plus direction before the stop, so any positive address shows
        ' that it moved.
        Assert.True(CInt(Address()) > 0)
    End Sub

    <Fact>
    Public Sub ScanMinusEndsOnSlowStop()
        Click("Button_Open")
        Click("Button_Reset")
        ClickLater("Button_SlowStop")
        Click("Button_Ccw_Scan")
        Assert.Equal("SLSTOP was input.", Message())
        Assert.True(CInt(Address()) < 0)
    End Sub

    <Fact>
    Public Sub LimitLatchesAnErrorUntilClearError()
        Click("Button_Open")
        Click("Button_Reset")
        ' The variable is process-wide. The Finally clears it even if the click throws, so later
        ' tests do not see the 2000 limit. Tests are not run in parallel, so no other test reads
        ' it meanwhile.
        Environment.SetEnvironmentVariable("MC07_LIMIT", "2000")
        Try
            Click("Button_Cw_Scan")
        Finally
            Environment.SetEnvironmentVariable("MC07_LIMIT", Nothing)
        End Try
        Assert.Equal("LIMIT was input.", Message())
        Assert.Equal("2000", Address())
        ' While the error is latched, an index drive reports the error status and the address
        ' stays at 2000.
        Click("Button_Ccw_Index")
        Assert.StartsWith("STATUS1 ERROR = 1 : ERROR STATUS = H'1", Message())
        Assert.Equal("2000", Address())
        Click("Button_ClrError")
        Assert.Equal("MC07_ClrError() succeed", Message())
        Click("Button_Ccw_Index")
        ' Once the error is cleared, the same drive moves normally: 2000 − 3000 = −1000.
        Assert.Equal("-1000", Address())
        Assert.Equal("Drive ended.", Message())
    End Sub

    <Fact>
    Public Sub OrgReturnsToZero()
        Click("Button_Open")
        Click("Button_Cw_Index")
        Click("Button_Org")
        Assert.Equal("0", Address())
        Assert.Equal("Drive ended.", Message())
    End Sub

    <Fact>
    Public Sub OrgStoppedShowsTheStopFromTheOriginStatus()
        Click("Button_Open")
        Click("Button_Reset")
        ' Four index drives leave the axis at 12000. The origin drive then lasts long enough for
        ' the fast stop to arrive 200 ms into it.
        For i = 1 To 4
            Click("Button_Cw_Index")
        Next
        ClickLater("Button_FastStop")
        Click("Button_Org")
        Assert.Equal("FSSTOP was input.", Message())
        ' The drive was stopped before reaching the origin.
        Assert.NotEqual("0", Address())
    End Sub

    <Fact>
    Public Sub RtnDrivesToZero()
        Click("Button_Open")
        Click("Button_Cw_Index")
        Click("Button_Rtn")
        Assert.Equal("0", Address())
        Assert.Equal("Drive ended.", Message())
    End Sub

    <Fact>
    Public Sub DemoEndsAtZero()
        Click("Button_Open")
        Click("Button_Cw_Index")
        Click("Button_Demo")
        Assert.Equal("0", Address())
        Assert.Equal("Drive ended.", Message())
        Assert.True(Ctl("Button_Demo").Enabled)
    End Sub

    <Fact>
    Public Sub OutputsToggleAndReadBackThroughTheInputs()
        Click("Button_OpenGenIO")
        Assert.Equal("OFF", Ctl("Label_GenOut2").Text)
        Assert.Equal("OFF", Ctl("Label_GenIn2").Text)
        ' Only output 2 turns on; the other outputs and inputs stay off.
        Click("Button_GenOut2")
        Assert.Equal("ON", Ctl("Label_GenOut2").Text)
        Assert.Equal("OFF", Ctl("Label_GenOut1").Text)
        Click("Button_ReadGenIn0")
        Assert.Equal("ON", Ctl("Label_GenIn2").Text)
        Assert.Equal("OFF", Ctl("Label_GenIn3").Text)
        Click("Button_GenOut2")
        Assert.Equal("OFF", Ctl("Label_GenOut2").Text)
        Click("Button_CloseGenIO")
        ' After closing, the labels are blank rather than "OFF".
        Assert.Equal("", Ctl("Label_GenOut2").Text)
        Assert.True(Ctl("Button_OpenGenIO").Enabled)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowClosesDeviceAndPorts()
        Dim result As Mc07A.MC07_S_RESULT
        Dim status As Short
        result.Initialize()
        Click("Button_Open")
        Click("Button_OpenGenIO")
        ' The handles are taken while the device and ports are open, so they can be tried again
        ' after the window closes.
        Dim hDev = Field("hDev"), hInPort1 = Field("hInPort1")
        Assert.True(Mc07A.MC07_BRStatus1(hDev, status, result))
        form.Close()
        ' A call that succeeded on this handle before Close now fails. This shows that closing the
        ' window released the device.
        Assert.False(Mc07A.MC07_BRStatus1(hDev, status, result))
        Assert.False(Mc07A.MC07_BPortIn(hInPort1, status, result))
        Assert.False(Mc07A.MC07_BPortIn(Field("hOutPort1"), status, result))
    End Sub

    <Fact>
    Public Sub EndClosesThePortsAndEndsTheProgram()
        ' Runs this process's own executable again with the test assembly's path as the argument.
        ' The path is quoted so spaces keep it one argument. Standard output is redirected, which
        ' needs UseShellExecute off, so the exit handler's text can be read.
        Dim child = Process.Start(New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, """" & New Uri(GetType(SmpTests).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.True(child.WaitForExit(30000))
        ' Main would return 1, so an exit code of 0 shows the process ended before Main got that
        ' far.
        Assert.Equal(0, child.ExitCode)
        ' Console.Write adds no newline, so the whole output must equal the string exactly.
        Assert.Equal("input port closed", child.StandardOutput.ReadToEnd())
    End Sub
End Class

''' <summary>
''' The child process of EndClosesThePortsAndEndsTheProgram: with the general-purpose IO open, Smp's
''' End must end it before Main returns 1, and tells on the way out whether the input port is open.
''' </summary>
Module Program
    Function Main() As Integer
        Dim form As New Smp()
        form.Show()
        CType(form.Controls.Find("Button_OpenGenIO", True)(0), Button).PerformClick()
        ' The handle is read while the port is open, for the exit handler to try after End.
        Dim hInPort1 = CInt(GetType(Smp).GetField("hInPort1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
        ' This handler runs as the process ends, after End has done its work. A failing port read
        ' there means the input port was closed.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            Dim result As Mc07A.MC07_S_RESULT
                                                            result.Initialize()
                                                            Console.Write(If(Mc07A.MC07_BPortIn(hInPort1, 0S, result), "input port open", "input port closed"))
                                                        End Sub
        CType(form.Controls.Find("Button_End", True)(0), Button).PerformClick()
        ' This line is reached only if End did not end the process. The exit code 1 then fails the
        ' parent's assertion.
        Return 1
    End Function
End Module
