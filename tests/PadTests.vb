Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Windows.Forms
Imports pen4v3_vb3
Imports Xunit

' One class, so that the tests, which all write the pad file, run one after another.
Public Class PadTests

    Private Shared Sub SetPad(ParamArray lines() As String)
        File.WriteAllLines("pad.txt", lines)
    End Sub

    ''' <summary>
    ''' Writes the pad file, runs getcmd once and returns the status with the three arm bytes; Lx
    ''' and Ly are dropped.
    ''' </summary>
    Private Shared Function Command(ParamArray lines() As String) As Single()
        SetPad(lines)
        Dim status, lx, ly, dx, dy, dz As Single
        clPadStatus.getcmd(status, lx, ly, dx, dy, dz)
        Return {status, dx, dy, dz}
    End Function

    <Fact>
    Public Sub StartLoadsTheMainFormWithPortsAndTimer()
        SetPad("A=1")
        Dim app As New pen4v3_vb3.My.MyApplication
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' OnCreateMainForm is not public, so reflection calls it to build the main form without
        ' starting the application's message loop.
        GetType(pen4v3_vb3.My.MyApplication).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim form As frmMain = GetType(pen4v3_vb3.My.MyApplication).GetProperty("MainForm", flags).GetValue(app)
        Assert.Same(pen4v3_vb3.My.Forms.frmMain, form)
        form.Show()

        Assert.Equal(SerialPort.GetPortNames(), form.comboSIO1.Items.Cast(Of String)().ToArray())
        Assert.True(form.Timer1.Enabled)
        Assert.Equal(form.btnComswitch.BackColor, Values.org_back_color)
    End Sub

    <Fact>
    Public Sub GetcmdFollowsTheCodeTable()
        Assert.Equal(9.0F, Command("LeftX=-0.6")(0))
        Assert.Equal(12.0F, Command("LeftY=-1")(0))
        Assert.Equal(24.0F, Command("RightX=0.6")(0))
        Assert.Equal(25.0F, Command("RightY=1")(0))
        ' 0.5 is not beyond either threshold, because each test is strict, so the result is 0.
        Assert.Equal(0.0F, Command("LeftX=0.5", "RightY=-0.5")(0))
        ' The left stick is checked before B, so 10 wins over 99.
        Assert.Equal(10.0F, Command("LeftX=1", "B=1")(0))
        ' B is checked before the right stick, so 99 wins; dx is (-1+1)*127.5 = 0, dy is
        ' (1+1)*127.5 = 255 and dz is (0-1+1)*127.5 = 0.
        Assert.Equal({99.0F, 0.0F, 255.0F, 0.0F}, Command("B=1", "RightX=-1", "RightY=1", "LeftTrigger=1"))
        ' A centred value gives 127.5, which Math.Round takes to the even 128; dz is (1-0+1)*127.5
        ' = 255.
        Assert.Equal({99.0F, 128.0F, 128.0F, 255.0F}, Command("B=1", "RightTrigger=1"))
        Assert.Equal(3.0F, Command("A=1", "X=1")(0))
        Assert.Equal(7.0F, Command("Y=1")(0))
    End Sub

    <Fact>
    Public Sub TimerShowsTheCommandAndRepeatedStickAsZeros()
        Dim form As frmMain = pen4v3_vb3.My.Forms.frmMain
        ' OnTick is protected; invoking it runs the Tick handler at once instead of waiting for
        ' the interval.
        Dim tick As MethodInfo = GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic)

        SetPad("X=1")
        tick.Invoke(form.Timer1, {EventArgs.Empty})
        Assert.Equal("2" & vbCrLf, form.txtMessages.Text)

        SetPad("LeftY=1", "LeftX=0.25", "B=1", "RightX=1", "RightTrigger=0.5")
        tick.Invoke(form.Timer1, {EventArgs.Empty})
        ' LeftX 0.25 stays inside the 0.5 band, so LeftY=1 alone decides 11 before B or the right
        ' stick are checked.
        Assert.Equal("11" & vbCrLf, form.txtMessages.Text)
        tick.Invoke(form.Timer1, {EventArgs.Empty})
        ' The same pad read a second time is expected to show 000 rather than 11 again.
        Assert.Equal("000" & vbCrLf, form.txtMessages.Text)
        ' dz comes from (0.5-0+1)*127.5 = 191.25, which rounds to 191.
        Assert.Equal({"0.25", "1", "255", "128", "191"},
                     {form.lblLX.Text, form.lblLY.Text, form.lblArm_dx.Text, form.lblArm_dy.Text, form.lblArm_dz.Text})
    End Sub

    <Fact>
    Public Sub ConnectToABadPortShowsTheErrorAndKeepsTheDisplayRunning()
        SetPad("X=1")
        Dim form As frmMain = pen4v3_vb3.My.Forms.frmMain
        form.Show()
        ' Closes the error box, which runs its own message loop.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList().ForEach(Sub(f) f.Close())
        closer.Start()
        ' Both an empty name and a missing device must leave the timer on and the button colour
        ' unchanged.
        For Each name In {"", "/dev/nosuch"}
            form.comboSIO1.Text = name
            form.btnComswitch.PerformClick()
            Assert.True(form.Timer1.Enabled)
            Assert.Equal(Values.org_back_color, form.btnComswitch.BackColor)
        Next
        ' Disposing stops the closer from shutting forms in later tests.
        closer.Dispose()
    End Sub

End Class
