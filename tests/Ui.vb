Imports System.Reflection

''' <summary>
''' Drives the program's windows on the X display, as the message loop would between a user's
''' actions.
''' </summary>
Friend Module Ui

    ''' <summary>Runs the message loop until the condition holds or the seconds run out.</summary>
    Friend Function Pump(seconds As Double, Optional condition As Func(Of Boolean) = Nothing) As Boolean
        Dim untilTime As Date = Now.AddSeconds(seconds)
        Do While Now < untilTime
            Application.DoEvents()
            If condition IsNot Nothing AndAlso condition() Then Return True
            Threading.Thread.Sleep(10)
        Loop
        Return False
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as its window would.</summary>
    Friend Sub Raise(control As Control, onMethod As String, e As EventArgs)
        GetType(Control).GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Friend Function Mouse(button As MouseButtons, Optional y As Integer = 0, Optional delta As Integer = 0) As MouseEventArgs
        Return New MouseEventArgs(button, 1, 0, y, delta)
    End Function
End Module
