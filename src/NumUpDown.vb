Imports System.ComponentModel

''' <summary>
''' Number picker with plus and minus buttons, drag, wheel and typed entry. Every path keeps the
''' value within Minimum and Maximum and ends in UpdateControls, which raises ValueChanged.
''' </summary>
Friend Class NumUpDown
    ' private members available in scope of the whole class
    Private iValue As Integer = 0
    Private iMin As Integer = 0
    Private iMax As Integer = 100
    Private iIncrement As Integer = 1
    Private iIncrementHigh As Integer = 10
    Private bolInc As Boolean = True ' stores state if method changeVal() should increase or decrease the value
    Private bolIncHigh As Boolean = False ' stores state if high increment is "on".... or off... depending which mousebutton is clicked
    Private iTimerStartInt As Integer = 500
    Private iTimerMinInt As Integer = 30         ' this is the "speed" the value changes..... or the timer interval
    Private iTimerDecSlow As Integer = 8         ' defines how much the interval is decreased for next tick .... when the dynamic timer class is turned on
    Private iTimerDecStart As Integer = 80       ' the first number the timer ist decreased with
    Private iMouseStartY As Integer = 0          ' stores starting y position of mouse click - only applies to dragmode
    Private iStartValue As Integer = 0           ' stores starting value - only applies to dragmode
    Private iStepSize As Integer = 20            ' stores the number of pixels to compute when the value gets increased in drag mode... for example increased after 20 pixels. defines the step size.
    Private iTimerDecTemp As Integer = 0         ' use to store the number that the timerinterval is decresed with in each next tick

    Private iButtonWidth As Integer = 16         ' defines the width of the buttons
    Private bolMouseDrag As Boolean = True       ' allows the drag mode to be turned on or off
    Private bolClickTimerEnabled As Boolean = True ' allows the interval change to be turned off

    ' events that can be used by the consume by adding or selecting them ....when using it for the first time
    Public Event ValueChanged(sender As Object, e As EventArgs) ' new event ValueChanged is raised whenever the value is updated


    ' members available outside of the class
    Public Property Value As Integer ' the property to get or set the value that we want the object to represent
        Get
            Return iValue
        End Get
        Set(ByVal value As Integer) ' so this is also a function accepting one parameter
            ' Out-of-range values are clamped, not rejected. With limits 0..100, setting 150 gives
            ' 100.
            iValue = value
            ' Use when checking if review has been goint to low!
            If iValue < iMin Then
                iValue = iMin
            End If
            ' Use when checking if review has been going to high!
            If iValue > iMax Then
                iValue = iMax
            End If

            UpdateControls()
        End Set
    End Property


    Public Property Minimum As Integer
        Get
            Return iMin
        End Get
        Set(ByVal value As Integer)
            ' A Minimum above Maximum is ignored, so when both limits move upward, set Maximum
            ' first. For example, with limits 0..100, setting Minimum = 150 first does nothing.
            If value <= iMax Then
                iMin = value
                ' re-check min value in case it was changed
                If iMin > iValue Then
                    iValue = iMin
                End If
            End If

            UpdateControls()
        End Set
    End Property

    Public Property Maximum As Integer
        Get
            Return iMax
        End Get
        Set(value As Integer)
            ' A Maximum below Minimum is ignored, so when both limits move downward, set Minimum
            ' first.
            If value >= iMin Then
                iMax = value
                ' re-check max value in case it was changed
                If iMax < iValue Then
                    iValue = iMax
                End If
            End If

            UpdateControls()
        End Set
    End Property

    Public Property Increment As Integer
        Get
            Return iIncrement
        End Get
        Set(value As Integer)
            iIncrement = value
        End Set
    End Property

    Public Property IncrementHigh As Integer
        Get
            Return iIncrementHigh
        End Get
        Set(value As Integer)
            iIncrementHigh = value
        End Set
    End Property

    Public Property ButtonWidth As Integer
        Get
            Return iButtonWidth
        End Get
        Set(value As Integer)
            iButtonWidth = value
            ResizeButtons()
        End Set
    End Property

    <Description("Allows changing the value by holding the mousebutton and moving up or down.")>
    Public Property MouseDragMode As Boolean
        Get
            Return bolMouseDrag
        End Get
        Set(value As Boolean)
            bolMouseDrag = value
        End Set
    End Property


    <Description("Defines the interval how fast the value changes when holding down the mousebutton on the + - buttons.  ")>
    Public Property ClickTimerInterval As Integer
        Get
            Return iTimerStartInt
        End Get
        Set(value As Integer)
            iTimerStartInt = value
        End Set
    End Property

    Public Property DragStepSize As Integer
        Get
            Return iStepSize
        End Get
        Set(value As Integer)
            iStepSize = value
        End Set
    End Property


    <Description("Holding the mousebutton on a button increases or decreases the value continuously.")>
    Public Property ClickTimerEnabled As Boolean
        Get
            Return bolClickTimerEnabled
        End Get
        Set(value As Boolean)
            bolClickTimerEnabled = value
        End Set
    End Property


    ''' <summary>
    ''' This raises ValueChanged on every call, even when the value did not change. That happens,
    ''' for example, when changeVal refused a step or a limit setter was rejected.
    ''' </summary>
    Private Sub UpdateControls()
        ' were they updated? execute event!
        TextBox1.Text = iValue.ToString
        ValueLabel.Text = iValue.ToString

        RaiseEvent ValueChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub ResizeButtons()
        btnInc.Width = iButtonWidth
        btnDec.Width = iButtonWidth

        TextBox1.Left = btnDec.Right
        ' The text box fills the gap between the two docked buttons, so the buttons must be sized
        ' first.
        TextBox1.Width = btnInc.Left - btnDec.Right

        ValueLabel.Width = Me.ClientSize.Width

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
    End Sub

    Private Sub NumUpDown_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' cannot be empty cause events on the screen call on the update before that... which raises an error
        UpdateControls()
        ResizeButtons()
    End Sub

    ''' <summary>
    ''' A step is applied only if it fits whole; it is never clamped to the limit. For example,
    ''' value 95, Maximum 100 and a right-click step of 10 leave the value at 95. This only changes
    ''' iValue, so callers must call UpdateControls.
    ''' </summary>
    Private Sub changeVal()
        ' this private function takes the flag that defines if the value should be increased or decreased
        ' and decreases or increases it.


        ' get increment value to check if change would fit
        Dim iChange As Integer
        If bolIncHigh = True Then
            iChange = iIncrementHigh
        Else
            iChange = iIncrement
        End If

        If bolInc = True Then
            ' inc if real new value would be smaller than the max value
            If iValue <= (iMax - iChange) Then
                iValue += iChange
            End If
        Else
            ' dec if real new value would be bigger than the min value
            If iValue >= (iMin + iChange) Then
                iValue -= iChange
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each tick shortens the interval, and the amount it shortens by also drops by iTimerDecSlow.
    ''' With the defaults the interval goes 500, 420, 348, 284, 228, 180, 140, 108, 84, 68, 60, 52,
    ''' 44, 36. It stays at 36, because 36 - 8 is not above 30.
    ''' </summary>
    Private Sub ButtonTimer_Tick(sender As Object, e As EventArgs) Handles ButtonTimer.Tick

        ' check if value reached .... watch the interval temp subtraction
        If ButtonTimer.Interval - iTimerDecTemp > iTimerMinInt Then
            ' decrease the interval value
            ButtonTimer.Interval -= iTimerDecTemp

            'decrease how much it is decreased next time  if there is something left
            If iTimerDecTemp - iTimerDecSlow > 0 Then
                ' The step stops shrinking at 8, because 8 - 8 is not above 0.
                iTimerDecTemp -= iTimerDecSlow
            End If
        End If

        ' change val depending on which mouse button was clicked
        changeVal()
        UpdateControls()
    End Sub

    Private Sub btnInc_MouseDown(sender As Object, e As MouseEventArgs) Handles btnInc.MouseDown
        ' control the state if inc or decrease is wanted
        bolInc = True

        'change val low or high depending on the click
        If e.Button = MouseButtons.Left Then
            bolIncHigh = False
        ElseIf e.Button = MouseButtons.Right Then
            bolIncHigh = True
        End If

        ' One step happens right away, so a press released before the first tick still counts
        ' once.
        changeVal()
        UpdateControls()

        ' timer activity
        iTimerDecTemp = iTimerDecStart ' set how much the interval is decreased at first
        If bolClickTimerEnabled = True Then
            ButtonTimer.Interval = iTimerStartInt
            ButtonTimer.Enabled = True
        End If
    End Sub

    Private Sub btnInc_MouseUp(sender As Object, e As MouseEventArgs) Handles btnInc.MouseUp
        ButtonTimer.Enabled = False
    End Sub
    Private Sub btnDec_MouseDown(sender As Object, e As MouseEventArgs) Handles btnDec.MouseDown
        ' control the state if inc or decrease is wanted
        bolInc = False

        'change val low or high depending on the click
        If e.Button = MouseButtons.Left Then
            bolIncHigh = False
        ElseIf e.Button = MouseButtons.Right Then
            bolIncHigh = True
        End If

        changeVal()
        UpdateControls()
        ' timer activity
        iTimerDecTemp = iTimerDecStart ' set how much the interval is decreased at first
        If bolClickTimerEnabled = True Then
            ButtonTimer.Interval = iTimerStartInt
            ButtonTimer.Enabled = True
        End If
    End Sub
    Private Sub btnDec_MouseUp(sender As Object, e As MouseEventArgs) Handles btnDec.MouseUp
        ButtonTimer.Enabled = False
    End Sub
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Up Then
            ' Increase the value by centain amount by faking a certain key press on the button
            bolInc = True
            bolIncHigh = False
            changeVal()
            UpdateControls()
        ElseIf e.KeyCode = Keys.Down Then
            ' Decrease the value by centain amount by faking a certain key press on the button
            bolInc = False
            bolIncHigh = False
            changeVal()
            UpdateControls()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim iParsed As Integer
            ' Text that cannot be parsed leaves the box open and the value unchanged, so the entry
            ' can be corrected or dropped with Escape.
            If Int32.TryParse(TextBox1.Text, iParsed) = True Then
                iValue = iParsed
                ' Use when checking if review has been goint to low!
                If iValue < iMin Then
                    iValue = iMin
                End If
                ' Use when checking if review has been going to high!
                If iValue > iMax Then
                    iValue = iMax
                End If

                UpdateControls()
                ValueLabel.Focus() ' focus somewhere else so that the click event is verified again with full time duration
                TextBox1.Hide()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Hiding the focused box raises LostFocus, which applies the text: drop the entry first.
            TextBox1.Text = iValue.ToString
            ValueLabel.Focus() ' focus somewhere else so that the click event is verified again with full time duration
            TextBox1.Hide()
        End If

    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
        ' try to read the entry...... change it if it is successful
        Dim iParsed As Integer
        ' The box is hidden only after a good parse. If the text cannot be parsed, the box stays
        ' visible and the value is kept.
        If Int32.TryParse(TextBox1.Text, iParsed) = True Then
            iValue = iParsed
            ' Use when checking if review has been goint to low!
            If iValue < iMin Then
                iValue = iMin
            End If
            ' Use when checking if review has been going to high!
            If iValue > iMax Then
                iValue = iMax
            End If

            UpdateControls()
            TextBox1.Hide()
        End If
    End Sub

    Private Sub btnInc_KeyDown(sender As Object, e As KeyEventArgs) Handles btnInc.KeyDown
        ' Increases the value by certain amount when "enter" or "space" is pressed.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then
            ' bolIncHigh is not set here, so the step size is whichever one the last mouse press
            ' or wheel turn left.
            bolInc = True
            changeVal()
            UpdateControls()
        End If
    End Sub

    Private Sub btnDec_KeyDown(sender As Object, e As KeyEventArgs) Handles btnDec.KeyDown
        ' Decreases the value by certain amount when "enter" or "space" is pressed.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then
            bolInc = False
            changeVal()
            UpdateControls()
        End If
    End Sub

    Private Sub ValueLabel_MouseDown(sender As Object, e As MouseEventArgs) Handles ValueLabel.MouseDown
        ' set default position for drag change of values
        iMouseStartY = e.Y
        ' Dragging is measured from this press point and start value, not from the previous move.
        iStartValue = iValue
    End Sub

    Private Sub ValueLabel_MouseMove(sender As Object, e As MouseEventArgs) Handles ValueLabel.MouseMove
        ' check if dragmode is set
        If bolMouseDrag = False Then Exit Sub

        'check for the maximum value during interval
        Dim iMaxDistance As Integer = iStepSize * (iMax - iMin)

        ' calculate position
        Dim iDistance As Integer = iMouseStartY - e.Y
        If e.Button = MouseButtons.Left Then
            ' The / operator divides as Double and CInt rounds to even, so DragStepSize must not
            ' be 0. With a step of 20: 30 px up gives 1.5, which rounds to 2; 10 px gives 0.5,
            ' which rounds to 0. Moving up lowers Y, so the value increases.
            Dim iNewValue As Integer = CInt(iDistance / iStepSize) * iIncrement + iStartValue
            ' Out-of-range results are skipped, not clamped, so the value stays at the last
            ' in-range one reached during the drag.
            If iNewValue >= iMin And iNewValue <= iMax Then
                iValue = iNewValue
                UpdateControls()
            End If
        ElseIf e.Button = MouseButtons.Right Then
            Dim iNewValue As Integer = CInt(iDistance / iStepSize) * iIncrementHigh + iStartValue
            If iNewValue >= iMin And iNewValue <= iMax Then
                iValue = iNewValue
                UpdateControls()
            End If
        End If
    End Sub

    Private Sub ValueLabel_DoubleClick(sender As Object, e As EventArgs) Handles ValueLabel.DoubleClick
        TextBox1.Show()
        TextBox1.Focus()

    End Sub

    Private Sub ValueLabel_MouseClick(sender As Object, e As MouseEventArgs) Handles ValueLabel.MouseClick
        ' hide the key entry in case it was active
        If TextBox1.Visible = True Then
            TextBox1.Hide()
        End If

    End Sub

    Private Sub ValueLabel_MouseWheel(sender As Object, e As MouseEventArgs) Handles ValueLabel.MouseWheel, TextBox1.MouseWheel
        ' A Delta of 0 keeps the direction from the last action.
        If e.Delta < 0 Then
            bolInc = False
        ElseIf e.Delta > 0 Then
            bolInc = True
        End If

        ' set inc high flag to false
        bolIncHigh = False

        changeVal()
        UpdateControls()
    End Sub

    Private Sub NumUpDown_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Buttons, text box and label are centred vertically. CInt rounds halves to even, so odd
        ' heights can shift them by one pixel.
        Dim iMiddle As Integer = CInt(Me.ClientSize.Height / 2)
        btnInc.Top = CInt(iMiddle - btnInc.Height / 2)
        btnDec.Top = CInt(iMiddle - btnDec.Height / 2)
        TextBox1.Top = CInt(iMiddle - TextBox1.Height / 2)
        ValueLabel.Top = CInt(iMiddle - ValueLabel.Height / 2)
    End Sub

    Private Sub btnInc_DoubleClick(sender As Object, e As EventArgs) Handles btnInc.DoubleClick
        ' This raises ValueChanged without changing the value.
        RaiseEvent ValueChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub NumUpDown_FontChanged(sender As Object, e As EventArgs) Handles Me.FontChanged
        ' so this makes sure that controls is repainted after periods of time when there are events firing and such ...DONT ask me why ;-)
        Me.Invalidate()
    End Sub

    Private Sub btnDec_Click(sender As Object, e As EventArgs) Handles btnDec.Click

    End Sub

    Private Sub btnDec_MouseEnter(sender As Object, e As EventArgs) Handles btnDec.MouseEnter
        Debug.Print("dec enter")
    End Sub

    Private Sub btnDec_MouseLeave(sender As Object, e As EventArgs) Handles btnDec.MouseLeave
        Debug.Print("dec leave")
    End Sub
End Class
