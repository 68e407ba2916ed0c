Imports System.Drawing
Imports System.Reflection
Imports MouseClickTimer
Imports MouseClickTimer.My

''' <summary>The jobs of the main window, on the X display with the user32 stand-in.</summary>
Public Class FormTests

    ''' <summary>
    ''' Declared so a test can release the left button from outside Form1, the way another program
    ''' would.
    ''' </summary>
    Private Declare Sub mouse_event Lib "user32.dll" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
    ''' <summary>
    ''' The dwFlags value that asks mouse_event for a left-button release.
    ''' </summary>
    Private Const MOUSEEVENTF_LEFTUP = &H4

    ''' <summary>Starts the program as its Main does and runs the check on its main window.</summary>
    Private Shared Sub RunProgram(check As Action(Of Form1))
        ' The tick can only fire once Application.Run has started the message loop, 300 ms after
        ' the start, and it stops the timer first so the check runs once.
        Dim started As New Timer With {.Interval = 300}
        ' An exception thrown inside the tick would surface in the message loop rather than in the
        ' test, so it is kept here and raised again after Run returns.
        Dim failure As Exception = Nothing
        AddHandler started.Tick, Sub()
                                     started.Stop()
                                     ' Single throws unless exactly one Form1 is open.
                                     Dim main As Form1 = MyProject.Application.OpenForms.OfType(Of Form1)().Single()
                                     Try
                                         check(main)
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                     ' Closing the main window ends Application.Run even when the
                                     ' check failed, so the test cannot hang.
                                     main.Close()
                                 End Sub
        started.Start()
        ' Blocks until the main window is closed by the tick above.
        MyProject.Application.Run(New String() {})
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>
    ''' Leaves no saved times, as before a first start. Mono's Reset resets only settings that
    ''' were read, so they are read first.
    ''' </summary>
    Private Shared Sub ForgetSavedSettings()
        Dim read As Integer = MySettings.Default.WaitTime
        MySettings.Default.Reset()
        ' Saving writes the defaults, so the next run reads them rather than times left by an
        ' earlier test.
        MySettings.Default.Save()
    End Sub

    Private Shared Function ButtonIsDown(f As Form1) As Boolean
        ' IsKeyPressed is not public, so it is reached through reflection and asked about
        ' Keys.LButton, the left mouse button.
        Return CBool(GetType(Form1).GetMethod("IsKeyPressed", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Keys.LButton}))
    End Function

    ''' <summary>Shows Form1 with the given times and rests the pointer on its pad.</summary>
    Private Shared Function StartDwell(waitTime As Integer, holdTime As Integer, shown As List(Of String)) As Form1
        ' This Form1 is not started through RunProgram, so it is not the application's main
        ' window, and the caller must dispose it.
        Dim f As New Form1()
        f.Show()
        f.numWaitTime.Value = waitTime
        f.numHoldTime.Value = holdTime
        ' Records every text Label1 shows, in order, so the dwell tests can compare the whole
        ' countdown.
        AddHandler f.Label1.TextChanged, Sub() shown.Add(f.Label1.Text)
        Pump(0.3)
        ' Point (50, 50) inside PictureBox1, turned into screen coordinates, rests the pointer on
        ' the pad.
        Cursor.Position = f.PictureBox1.PointToScreen(New Point(50, 50))
        Pump(0.3)
        Return f
    End Function

    <Fact>
    Public Sub StartShowsMainWindowWithDefaultTimes()
        ' Without this, the defaults checked below could be times saved by another test.
        ForgetSavedSettings()
        RunProgram(Sub(main)
                       Assert.True(main.Visible)
                       Assert.Equal(4, main.numWaitTime.Value)
                       Assert.Equal(5, main.numHoldTime.Value)
                       Assert.Equal("4", main.numWaitTime.ValueLabel.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DwellClicksWhereThePointerIsWhenHoldTimeIsZero()
        Dim shown As New List(Of String)
        ' The second form sits at (400, 100) with a button filling it, so the pointer can leave
        ' the pad for a target a click would hit.
        Using f As Form1 = StartDwell(2, 0, shown), other As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Point(400, 100)}
            Dim target As New Button With {.Dock = DockStyle.Fill}
            Dim clicks As Integer = 0
            AddHandler target.Click, Sub() clicks += 1
            other.Controls.Add(target)
            other.Show()
            Pump(0.3)
            ' The pointer moves after the dwell has started; with no hold time the click is
            ' expected where the pointer is when the countdown ends.
            Cursor.Position = target.PointToScreen(New Point(20, 20))

            Assert.True(Pump(5, Function() clicks > 0))
            ' Label1 counts down 2, 1, 0 from the wait time, then shows "-" because there is no
            ' hold.
            Assert.Equal({"2", "1", "0", "-"}, shown)
            Assert.False(ButtonIsDown(f))
        End Using
    End Sub

    <Fact>
    Public Sub DwellPressesAndHoldsThenReleases()
        Dim shown As New List(Of String)
        Using f As Form1 = StartDwell(2, 2, shown)
            ' With a hold time of 2, the button is pressed once the wait countdown ends.
            Assert.True(Pump(5, Function() ButtonIsDown(f)))
            ' After 0 the label restarts at the hold time, 2.
            Assert.Equal({"2", "1", "0", "2"}, shown)
            ' Something else lets the button go: MouseButtonTimer presses it again.
            mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
            Assert.False(ButtonIsDown(f))
            ' Within half a second the button is down again.
            Assert.True(Pump(0.5, Function() ButtonIsDown(f)))

            Assert.True(Pump(4, Function() Not ButtonIsDown(f)))
            ' The hold counted 2, 1, 0 and then let the button go.
            Assert.Equal({"2", "1", "0", "2", "1", "0"}, shown)
            ' Once the hold is over, nothing presses the button again.
            Assert.False(Pump(0.5, Function() ButtonIsDown(f)))
        End Using
    End Sub

    <Fact>
    Public Sub TimesAndPositionAreKeptFromOneRunToTheNext()
        ForgetSavedSettings()
        RunProgram(Sub(main)
                       ' Closing the main window at the end of this run is expected to save these
                       ' times and the position.
                       main.numWaitTime.Value = 7
                       main.numHoldTime.Value = 0
                       main.Location = New Point(120, 80)
                   End Sub)
        ' A new run starts from what was saved, not from what the last one held.
        MySettings.Default.Reload()
        RunProgram(Sub(main)
                       Assert.Equal(7, main.numWaitTime.Value)
                       Assert.Equal(0, main.numHoldTime.Value)
                       Assert.Equal(New Point(120, 80), main.Location)
                   End Sub)
    End Sub

    <Fact>
    Public Sub OnTopFollowsTheCheckBox()
        Using f As New Form1()
            f.Show()
            ' A new Form1 starts on top.
            Assert.True(f.TopMost)
            f.cbTopMost.Checked = False
            Assert.False(f.TopMost)
            f.cbTopMost.Checked = True
            Assert.True(f.TopMost)
        End Using
    End Sub

    <Fact>
    Public Sub AboutOpensInFrontAndOpensAgainAfterClosing()
        Using f As New Form1()
            f.Show()
            f.Button1.PerformClick()
            ' My.Forms returns the default instance that Button1 opened.
            Dim about As dlgAbout = MyProject.Forms.dlgAbout
            Assert.True(about.Visible)
            ' dlgAbout_Load builds the text as the title, a space and the version.
            Assert.StartsWith("MouseClickTimer ", about.Label1.Text)
            about.OK_Button.PerformClick()
            ' Lets the close finish in the message loop.
            Pump(0.2)
            Assert.True(about.IsDisposed)

            f.Button1.PerformClick()
            ' My.Forms creates a fresh instance once the old one is disposed, so the second click
            ' opens it again.
            Assert.True(MyProject.Forms.dlgAbout.Visible)
            ' The Using block disposes only f, so the dialog is closed here.
            MyProject.Forms.dlgAbout.Close()
        End Using
    End Sub
End Class
