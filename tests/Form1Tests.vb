Imports System.IO.Ports
Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

'Run through stubs/xbee/radio.sh, which stands in for the XBee radio on COM12.
Public Class Form1Tests

    <Fact>
    Public Sub StartShowsForm1WithProgramStarted()
        ' StartProbe reaches the protected OnCreateMainForm through a derived class, so the form
        ' is built exactly as the program's own start builds it.
        Dim start As New StartProbe()
        Using form As Form1 = Assert.IsType(Of Form1)(start.CreateMainForm())
            form.Show()
            Assert.Equal("Program Started" & vbNewLine, form.txtLog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EachDataReceivedEventAddsGotData()
        Using form As Form1 = ShowForm()
            ' OnDataReceived and the SerialDataReceivedEventArgs constructor are non-public, so
            ' reflection raises DataReceived without any bytes arriving on a real port.
            Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
            Dim args As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {SerialData.Chars}, Nothing)
            Dim formThread As Integer = Environment.CurrentManagedThreadId, changedOn As New List(Of Integer)
            ' Records the thread on which each change to the log happens, to compare with the test
            ' thread that created the form.
            AddHandler form.txtLog.TextChanged, Sub() changedOn.Add(Environment.CurrentManagedThreadId)
            'The port raises the event on a worker thread; the log changes on the form's own.
            Dim port As New Threading.Thread(Sub()
                                                 raise.Invoke(form.SerialPort1, {args})
                                                 raise.Invoke(form.SerialPort1, {args})
                                             End Sub)
            port.Start()
            port.Join()
            ' After the worker ends, pumping messages lets any updates queued for the form's
            ' thread run before the log is checked.
            Application.DoEvents()
            Assert.Equal("Program Started" & vbNewLine & "Got Data" & vbNewLine & "Got Data" & vbNewLine, form.txtLog.Text)
            Assert.Equal({formThread, formThread}, changedOn)
        End Using
    End Sub

    <Theory>
    <InlineData("btnForward", &HAA, &H61)>
    <InlineData("btnStop", &HCC, &H3F)>
    <InlineData("btnBackward", &HBB, &H50)>
    <InlineData("btnRight", &HEE, &H1D)>
    <InlineData("btnLeft", &HDD, &H2E)>
    Public Sub EachButtonWritesItsFrameToTheRadio(ByVal button As String, ByVal command As Byte, ByVal checksum As Byte)
        ' Each case expects the same 23-byte frame; only the command byte and the final byte
        ' change with the button.
        Dim expected As Byte() = {&H7E, &H0, &H13, &H10, &H1, &H0, &H13, &HA2, &H0, &H40, &HA, &H3E, &HB6, &HB4, &H3F, &H1, &H0, command, &HFF, &HFF, &HFF, &HFF, checksum}
        ' XBEE_RADIO is the stub's far end of the link, while ShowForm points the form at
        ' XBEE_PORT.
        Using radio As New SerialPort(Environ("XBEE_RADIO"))
            radio.ReadTimeout = 2000
            radio.Open()
            ' Drops bytes left from earlier runs, so the read below sees only this press's frame.
            radio.DiscardInBuffer()
            Using form As Form1 = ShowForm()
                Press(form, button)
            End Using
            Dim frame(22) As Byte, count As Integer = 0
            ' Read can return fewer bytes than asked, so the loop keeps reading until all 23
            ' arrive; the 2000 ms ReadTimeout makes a missing frame throw instead of hanging.
            Do While count < 23
                count += radio.Read(frame, count, 23 - count)
            Loop
            Assert.Equal(expected, frame)
            ' Nothing may follow the frame, so one press writes exactly one frame.
            Assert.Equal(0, radio.BytesToRead)
        End Using
    End Sub

    <Theory>
    <InlineData("btnForward", "1")>
    <InlineData("btnRight", ".5")>
    Public Sub PressLocksControlsUntilTheTimerCountsDown(ByVal button As String, ByVal firstCount As String)
        Using form As Form1 = ShowForm()
            Press(form, button)
            Assert.False(form.grpControls.Enabled)
            ' The label is read right after the press, before any timer tick, so it holds the
            ' starting count: "1" for forward, ".5" for right.
            Assert.Equal(firstCount, form.lblTimeRemaining.Text)
            Dim clock As Stopwatch = Stopwatch.StartNew()
            ' DoEvents lets the form's timer ticks run on this thread; the 5000 ms cap stops a
            ' lock that never clears from hanging the test.
            Do Until form.grpControls.Enabled OrElse clock.ElapsedMilliseconds > 5000
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            Assert.True(form.grpControls.Enabled)
            Assert.Equal("∞", form.lblTimeRemaining.Text)
            Assert.InRange(clock.ElapsedMilliseconds, 1500, 3000)
        End Using
    End Sub

    Private Shared Function ShowForm() As Form1
        Dim form As New Form1()
        form.SerialPort1.PortName = Environ("XBEE_PORT")
        form.Show()
        Return form
    End Function

    Private Shared Sub Press(ByVal form As Form1, ByVal button As String)
        ' The search includes nested controls, because the buttons can sit inside grpControls, and
        ' PerformClick runs the click handler before returning.
        CType(form.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    'The program's own start: My.Application creates the main form.
    Friend Class StartProbe
        Inherits WindowsApplication1.My.MyApplication

        Friend Function CreateMainForm() As Form
            ' OnCreateMainForm assigns MainForm, which is then returned.
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class
End Class
