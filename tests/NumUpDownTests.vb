Imports MouseClickTimer
Imports MouseClickTimer.My

''' <summary>The ways to set a time on Form1's pickers.</summary>
Public Class NumUpDownTests

    <Fact>
    Public Sub PlusAndMinusStepOnlyWhereTheWholeStepFits()
        Using f As New Form1()
            f.Show()
            Dim wait As NumUpDown = f.numWaitTime
            wait.Value = 4
            ' A left click on plus steps by one: 4 becomes 5.
            Raise(wait.btnInc, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.Equal(5, wait.Value)
            ' The new value is written to the settings at once.
            Assert.Equal(5, MySettings.Default.WaitTime)
            Raise(wait.btnInc, "OnMouseDown", Mouse(MouseButtons.Right))
            Raise(wait.btnInc, "OnMouseDown", Mouse(MouseButtons.Right))
            ' A right click steps by ten: 5, 15, 25.
            Assert.Equal(25, wait.Value)
            Raise(wait.btnInc, "OnMouseDown", Mouse(MouseButtons.Left))
            ' At 25, the top of the wait range, a step of one no longer fits.
            Assert.Equal(25, wait.Value)
            Assert.Equal("25", wait.ValueLabel.Text)

            wait.Value = 5
            ' Five minus ten would leave the range, so the value stays.
            Raise(wait.btnDec, "OnMouseDown", Mouse(MouseButtons.Right))
            Assert.Equal(5, wait.Value)
            Raise(wait.btnDec, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.Equal(4, wait.Value)

            Dim hold As NumUpDown = f.numHoldTime
            hold.Value = 1
            Raise(hold.btnDec, "OnMouseDown", Mouse(MouseButtons.Left))
            Raise(hold.btnDec, "OnMouseDown", Mouse(MouseButtons.Left))
            ' From 1, the first click reaches 0 and the second would go below it, so it is
            ' refused.
            Assert.Equal(0, hold.Value)
            Assert.Equal(0, MySettings.Default.HoldTime)
            hold.Value = 30
            ' Setting Value directly clamps to the top of the hold range, 20.
            Assert.Equal(20, hold.Value)
        End Using
    End Sub

    <Fact>
    Public Sub DragWheelAndKeysStepTheValue()
        Using f As New Form1()
            f.Show()
            Dim wait As NumUpDown = f.numWaitTime
            wait.Value = 4
            ' Up by two steps of DragStepSize (180 pixels), then far down out of range: skipped.
            Raise(wait.ValueLabel, "OnMouseDown", Mouse(MouseButtons.Left, 400))
            ' The press was at y 400 and the move to 40 is 360 pixels up, two 180-pixel steps: 4
            ' becomes 6.
            Raise(wait.ValueLabel, "OnMouseMove", Mouse(MouseButtons.Left, 40))
            Assert.Equal(6, wait.Value)
            ' 2200 is 1800 pixels below the press, ten steps down from 4, which falls outside the
            ' range, so the value stays 6.
            Raise(wait.ValueLabel, "OnMouseMove", Mouse(MouseButtons.Left, 2200))
            Assert.Equal(6, wait.Value)
            ' The right button drags by IncrementHigh, from the value at the press.
            Raise(wait.ValueLabel, "OnMouseMove", Mouse(MouseButtons.Right, 220))
            ' 400 minus 220 is 180 pixels, one step of ten from the press value 4: 14.
            Assert.Equal(14, wait.Value)

            ' One wheel notch down, delta -120, steps down by one: 14 becomes 13.
            Raise(wait.ValueLabel, "OnMouseWheel", Mouse(MouseButtons.None, delta:=-120))
            Assert.Equal(13, wait.Value)
            Raise(wait.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Up))
            Raise(wait.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Up))
            ' Each Up arrow in the text box steps up by one.
            Assert.Equal(15, wait.Value)
            Raise(wait.btnDec, "OnKeyDown", New KeyEventArgs(Keys.Space))
            ' Space on the minus button acts as a click.
            Assert.Equal(14, wait.Value)
            Raise(wait.btnInc, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(15, wait.Value)
            Assert.Equal(15, MySettings.Default.WaitTime)
        End Using
    End Sub

    <Fact>
    Public Sub TypedEntryAppliesClampedKeepsBadTextAndEscapeDrops()
        Using f As New Form1()
            f.Show()
            Dim wait As NumUpDown = f.numWaitTime
            wait.Value = 4
            ' A double-click on the label opens the text box for typing.
            Raise(wait.ValueLabel, "OnDoubleClick", EventArgs.Empty)
            Assert.True(wait.TextBox1.Visible)
            wait.TextBox1.Text = "ten"
            Raise(wait.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            ' "ten" is not a number, so Enter leaves the box open and the value unchanged.
            Assert.True(wait.TextBox1.Visible)
            Assert.Equal(4, wait.Value)
            wait.TextBox1.Text = "99"
            Raise(wait.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.False(wait.TextBox1.Visible)
            ' 99 is above the range and is applied as 25.
            Assert.Equal(25, wait.Value)

            Raise(wait.ValueLabel, "OnDoubleClick", EventArgs.Empty)
            wait.TextBox1.Text = "7"
            Raise(wait.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            Assert.False(wait.TextBox1.Visible)
            ' Escape closes the box without applying the typed 7.
            Assert.Equal(25, wait.Value)

            Raise(wait.ValueLabel, "OnDoubleClick", EventArgs.Empty)
            wait.TextBox1.Text = "8"
            f.Button1.Focus()
            Assert.False(wait.TextBox1.Visible)
            ' Moving focus away applies the typed text as Enter would.
            Assert.Equal(8, wait.Value)
        End Using
    End Sub

    <Fact>
    Public Sub HoldingAButtonRepeatsFasterWhereClickTimerIsEnabled()
        Using f As New Form1()
            f.Show()
            Dim wait As NumUpDown = f.numWaitTime
            wait.Value = 2
            wait.ClickTimerEnabled = True
            wait.ClickTimerInterval = 500
            ' The press itself steps once: 2 becomes 3.
            Raise(wait.btnInc, "OnMouseDown", Mouse(MouseButtons.Left))
            Assert.Equal(3, wait.Value)
            ' Ticks at about 500, 920 and 1268 ms fit in the 1.5 seconds held, roughly three more
            ' steps; the asserted range allows for timing.
            Pump(1.5)
            Raise(wait.btnInc, "OnMouseUp", Mouse(MouseButtons.Left))
            ' Each tick steps once and shortens the next interval: 500, then 420, 348...
            Assert.InRange(wait.Value, 5, 8)
            ' The interval has shrunk from 500 at least once.
            Assert.InRange(wait.ButtonTimer.Interval, 36, 420)
            Dim held As Integer = wait.Value
            Pump(0.6)
            ' After the release no further ticks step the value.
            Assert.Equal(held, wait.Value)
        End Using
    End Sub
End Class
