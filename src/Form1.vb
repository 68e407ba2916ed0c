Public Class Form1


    ''' <summary>
    ''' Hover cycle: None, then Wait, then back to None after a click, or Hold until the button is
    ''' released.
    ''' </summary>
    Private Enum WMode
        None = 0
        Wait = 1
        StartHold = 2
        Hold = 4
        Click = 8
    End Enum

#Region "API"

    Private Declare Sub mouse_event Lib "user32.dll" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
    Private Declare Sub keybd_event Lib "user32.dll" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Long, ByVal dwExtraInfo As Long)

    Private Const MOUSEEVENTF_LEFTDOWN = &H2
    Private Const MOUSEEVENTF_LEFTUP = &H4
    Private Const MOUSEEVENTF_MIDDLEDOWN = &H20
    Private Const MOUSEEVENTF_MIDDLEUP = &H40
    Private Const MOUSEEVENTF_RIGHTDOWN = &H8
    Private Const MOUSEEVENTF_RIGHTUP = &H10
    Private Const MOUSEEVENTF_MOVE = &H1
    Private Const MOUSEEVENTF_ABSOLUTE = &H8000

    Private Const VK_LBUTTON = &H1
    Private Const VK_RBUTTON = &H2
    Private Const VK_MBUTTON = &H4

    Private Const KEY_TOGGLED = &H1 ' Mask for CapsLock
    Private Const KEY_PRESSED = &H8000 ' Mask for all other keys
    Private Const KEYEVENTF_KEYUP = &H2
    Private Const KEYEVENTF_EXTENDEDKEY = &H1

    Private Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal vKey As Integer) As Long

    Private Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Integer
    Private Declare Function MapVirtualKey Lib "user32" Alias "MapVirtualKeyA" (ByVal wCode As Long, ByVal wMapType As Long) As Byte

#End Region

#Region "variables"

    Dim iWaitTime As Integer = 4000
    Dim iHoldTime As Integer = 5000

    Dim iWaitCount As Integer = 0
    Dim iHoldCount As Integer = 0

    Dim bolHoldMode As Boolean = False

    Dim WorkMode As WMode = WMode.None

#End Region

    ''' <summary>
    ''' Only an idle pad starts a countdown, so re-entering during a countdown does not reset it.
    ''' Timer1 stays enabled, and its ticks do nothing in None.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter
        If WorkMode = WMode.None Then
            WorkMode = WMode.Wait
            iWaitCount = 0
            iHoldCount = 0
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim tTick As Integer
        ' Counts advance by the interval, not by measured time, so changing the interval changes
        ' the step.
        tTick = Timer1.Interval

        Select Case WorkMode
            Case WMode.Wait
                Debug.Print("wait")
                Label1.Text = Int((iWaitTime - iWaitCount) / 1000)
                Debug.Print(Int(iWaitCount / 1000))
                iWaitCount += tTick

                ' Strictly greater: with the 1000 ms interval and a 4000 ms wait, the click fires
                ' on the fifth tick, when the count has reached 5000.
                If iWaitCount > iWaitTime Then
                    iWaitCount = 0
                    ' A hold time of 0 gives a single click instead of a press and hold.
                    If iHoldTime = 0 Then
                        mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
                        mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                        Label1.Text = "-"
                        WorkMode = WMode.None
                    Else
                        mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
                        Label1.Text = Int(iHoldTime / 1000)
                        WorkMode = WMode.Hold
                    End If


                End If

            Case WMode.Hold
                Debug.Print("hold")
                ' For a 5000 ms hold this shows 4 on the first tick (Int(5000/1000) - 1), counting
                ' down to 0.
                Label1.Text = (Int((iHoldTime - iHoldCount) / 1000) - 1)

                iHoldCount += tTick
                If iHoldCount >= iHoldTime Then
                    iHoldCount = 0
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    Label1.Text = "0"
                    WorkMode = WMode.None
                End If
        End Select


    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The controls hold seconds and the counters work in milliseconds.
        iWaitTime = numWaitTime.Value * 1000
        iHoldTime = numHoldTime.Value * 1000

        My.Settings.Reload()
        ' Seed an empty saved position with the current location, so the Location binding has a
        ' value to keep.
        If My.Settings.FormPos.IsEmpty Then
            My.Settings.FormPos = Me.Location
        End If

    End Sub

    Private Sub numWaitTime_ValueChanged(sender As Object, e As EventArgs) Handles numWaitTime.ValueChanged
        iWaitTime = numWaitTime.Value * 1000
        My.Settings.WaitTime = numWaitTime.Value
    End Sub

    Private Sub numHoldTime_ValueChanged(sender As Object, e As EventArgs) Handles numHoldTime.ValueChanged
        iHoldTime = numHoldTime.Value * 1000
        My.Settings.HoldTime = numHoldTime.Value
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        dlgAbout.Show()
        dlgAbout.BringToFront()
    End Sub

    Private Function IsKeyPressed(ByVal vKey As System.Windows.Forms.Keys) As Boolean
        ' Bit &H8000 of the result is set while the key is down.
        Return (GetAsyncKeyState(vKey) And KEY_PRESSED) = KEY_PRESSED
    End Function

    Private Sub MouseButtonTimer_Tick(sender As Object, e As EventArgs) Handles MouseButtonTimer.Tick
        ' While holding, press the button again whenever the system reports it up, so the hold
        ' lasts its full time.
        If ((WorkMode = WMode.Hold) And Not IsKeyPressed(Keys.LButton)) Then
            mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
        End If
        Debug.Print(IsKeyPressed(Keys.LButton))

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        Debug.Print(2)
    End Sub

    Private Sub cbTopMost_CheckedChanged(sender As Object, e As EventArgs) Handles cbTopMost.CheckedChanged
        Me.TopMost = cbTopMost.Checked
    End Sub
End Class
