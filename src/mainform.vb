''' <summary>
''' Every tick lowers Air, and every StepMax ticks calls TrackMake(Stage), advances TekiX and calls
''' ManPut; key releases store the key as a lowercase character plus the Shift state.
''' </summary>
Public Class mainform

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        StepValue += 1
        Air -= 1

        If StepValue < StepMax Then '次の動作まで一定数
        Else

            Call TrackMake(Stage)

            TekiX += 1
            ' Resetting to 0 here means that, with StepMax 3 and a start at 0, the action runs on
            ' ticks 3, 6, 9.
            StepValue = 0
            ManPut()
        End If
    End Sub

    Private Sub mainform_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub

    Private Sub mainform_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Letter key codes match uppercase character codes, so Keys.A gives "A", which the next
        ' line lowers.
        NowKeyCode = Chr(e.KeyCode)
        NowKeyCode = NowKeyCode.ToLower
        ShiftKey = e.Shift
    End Sub

End Class
