' Plays the game's routines as a player would: a timer of the test ticks in the DoEvents calls of the
' game loop and presses keys the way mainform's KeyUp handler does, by setting NowKeyCode and ShiftKey.
Friend Module Play
    ' The texts that lblInfo and lblFlash showed while the routine ran, in order.
    Friend Infos As New List(Of String)
    Friend Flashes As New List(Of String)

    Friend ReadOnly Property Form As mainform
        Get
            Return Global.SuperOlympic.My.MyProject.Forms.mainform
        End Get
    End Property

    Sub Run(ByVal routine As Action, ByVal keys As Action)
        Dim deadline As Date = Now.AddMinutes(2)
        Infos.Clear()
        Flashes.Clear()
        Press("")
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Using t As New Timer With {.Interval = 10}
            AddHandler t.Tick, Sub()
                                   If Now > deadline Then Throw New TimeoutException("the routine did not end")
                                   Note(Infos, Form.lblInfo.Text)
                                   Note(Flashes, Form.lblFlash.Text)
                                   keys()
                               End Sub
            t.Start()
            routine()
        End Using
    End Sub

    ' Plays a race a press at a time and returns the steps where a press did not move the runner by the
    ' count that choose gave; choose presses a key and returns that count, or -1 to press none yet.
    Function Race(ByVal routine As Action, ByVal prompt As String, ByVal choose As Func(Of Integer)) As List(Of Integer)
        Dim lastX As Integer = -1, expected As Integer, wrong As New List(Of Integer)
        Run(routine, Sub()
                         If Not Form.lblInfo.Text.StartsWith(prompt) Then lastX = -1 : Return
                         If NowKeyCode = eqKey Then Return
                         If lastX >= 0 AndAlso MyX - lastX <> expected Then wrong.Add(lastX)
                         expected = choose()
                         lastX = If(expected < 0, -1, MyX)
                     End Sub)
        Return wrong
    End Function

    Private Sub Note(ByVal texts As List(Of String), ByVal text As String)
        If text <> "" AndAlso (texts.Count = 0 OrElse texts(texts.Count - 1) <> text) Then texts.Add(text)
    End Sub

    Sub Press(ByVal key As String, Optional ByVal shift As Boolean = False)
        NowKeyCode = key
        ShiftKey = shift
    End Sub
End Module
