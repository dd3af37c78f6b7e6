Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test drives the one default mainform instance and shared game fields such as Points, Stage
''' and Scene, so the tests run one at a time and most of them first call Init and pick the event
''' through Stage.
''' </summary>
Public Class GameTests

    <Fact>
    Sub Title_WaitsForSpaceThenHidesTheTitlePicture()
        ' Date.MaxValue marks that no key has been pressed yet.
        Dim shownAfterOtherKey As Boolean, pressedAt As Date = Date.MaxValue
        Run(AddressOf Title, Sub()
                                 If pressedAt = Date.MaxValue Then
                                     pressedAt = Now
                                     Press("a")
                                 ElseIf Now > pressedAt.AddSeconds(0.3) Then
                                     shownAfterOtherKey = Form.PictureBox1.Visible
                                     Press(" ")
                                 End If
                             End Sub)
        Assert.True(shownAfterOtherKey)
        Assert.False(Form.PictureBox1.Visible)
    End Sub

    <Fact>
    Sub Run100m_EachWinAddsTheMarginTimesSceneSquared()
        Dim scores As New Dictionary(Of Integer, Integer)
        Dim texts As New Dictionary(Of Integer, String)
        Init()
        Stage = 1
        Run(AddressOf Game_100mRun, Sub()
                                        ' The game's prompt begins with "Running key", and eqKey
                                        ' is pressed again only once the game has cleared
                                        ' NowKeyCode, which makes one press per step.
                                        If Form.lblInfo.Text.StartsWith("Running key") AndAlso NowKeyCode <> eqKey Then Press(eqKey)
                                        If Form.lblInfo.Text.StartsWith("You Win!") Then
                                            ' The expected score for a scene is the lead times the
                                            ' scene squared; for example, a lead of 4 in scene 3
                                            ' gives 4 * 3 * 3 = 36.
                                            scores(Scene) = (MyX - TekiX) * Scene * Scene
                                            texts(Scene) = Form.lblInfo.Text
                                        End If
                                    End Sub)
        Assert.Equal(3, scores.Count)
        For Each s In scores
            Assert.Equal("You Win! (" & s.Value & "Points)", texts(s.Key))
        Next
        ' Points must be the sum of the three scene scores, so no other points are added.
        Assert.Equal(scores.Values.Sum(), Points)
        Assert.Equal("Total Score : " & Points & "Points", Form.lblTotalPoint.Text)
    End Sub

    <Fact>
    Sub Run100m_WhenThePCFinishesFirstTheEventEndsWithoutPoints()
        Init()
        Stage = 1
        ' The test shortens Timer1 to 10 and presses nothing, so the PC finishes first; the
        ' Finally block sets the interval back to 200 for the later tests.
        Form.Timer1.Interval = 10
        Try
            Run(AddressOf Game_100mRun, Sub() Return)
        Finally
            Form.Timer1.Interval = 200
        End Try
        Assert.Contains("You lose...", Infos)
        ' Only the preliminary flash appears, which shows that the event ends after the first
        ' loss.
        Assert.Equal({"100m Run (Preliminary contest )"}, Flashes)
        Assert.Equal(0, Points)
    End Sub

    <Fact>
    Sub Hurdle_AHurdleStepNeedsShiftAndNoOtherStepDoes()
        Dim triedAt As Integer
        Init()
        Stage = 2
        ' The first press on each step is of the wrong kind and must not move the runner.
        Dim choose As Func(Of Integer) = Function()
                                             ' A press counts as the first try when the runner
                                             ' still stands at a new MyX; the second try at the
                                             ' same place is of the right kind.
                                             Dim first As Boolean = triedAt <> MyX
                                             triedAt = MyX
                                             ' A step is a hurdle when MyX + 1 is a multiple of 7,
                                             ' so at MyX = 6 the first try is a plain letter,
                                             ' expected to move 0, and the second is Shift,
                                             ' expected to move 1.
                                             Press(eqKey, ((MyX + 1) Mod 7 = 0) <> first)
                                             Return If(first, 0, 1)
                                         End Function
        ' Race lists every step where the runner moved by a count other than the one choose
        ' returned, so an empty list means every expectation held.
        Assert.Empty(Race(AddressOf Game_100mHurdle, "Running key", choose))
        Assert.Equal(3, Infos.Where(Function(s) s.StartsWith("You Win!")).Count())
    End Sub

    <Fact>
    Sub HammerThrow_SpaceAtFrame1ThrowsAndAtAnyOtherFrameFouls()
        Dim frames As Integer, last As Object = Nothing
        Init()
        Stage = 3
        ' Scene 1 throws at the third time frame 1 is drawn, scene 2 fouls at frame 2 and scene 3 at frame 4.
        Run(AddressOf Game_HammerThrow, Sub()
                                            ' While the throw prompt is not shown, the frame count
                                            ' and the last image are reset, so each scene counts
                                            ' on its own.
                                            If Form.lblInfo.Text <> "Throw key;[SPACE BAR]" Then frames = 0 : last = Nothing : Return
                                            ' A frame stays on screen over several ticks, so each
                                            ' drawing is counted once.
                                            If Form.picManA.Image Is last Then Return
                                            last = Form.picManA.Image
                                            ' The picture for the awaited frame is picked by Scene
                                            ' - 1: picMan2 for scene 1, picMan3 for scene 2 and
                                            ' picMan1 for scene 3.
                                            If last Is {Form.picMan2, Form.picMan3, Form.picMan1}(Scene - 1).Image Then frames += 1
                                            If frames = If(Scene = 1, 3, 1) Then Press(" ")
                                        End Sub)
        ' The third frame 1 of scene 1 is the ninth pass, waited with i = 50 - 8, doubled by the throw.
        Assert.Equal((101 - (50 - 8) * 2) \ 5, Points)
        Assert.Equal(2, Infos.Where(Function(s) s = "FOUL!!").Count())
    End Sub

    <Fact>
    Sub Swim_OnceOutOfBreathOnlyShiftMovesTheSwimmer()
        Dim triedAt, breathless As Integer
        Init()
        Stage = 4
        ' Out of breath a plain letter is tried first, then Shift+letter.
        Dim choose As Func(Of Integer) = Function()
                                             ' When out of breath, the first try at a MyX is a
                                             ' plain letter, which is counted and expected not to
                                             ' move; the second try is Shift, expected to move 1.
                                             If Air <= 0 Then
                                                 Dim breathe As Boolean = triedAt = MyX
                                                 If Not breathe Then breathless += 1
                                                 triedAt = MyX
                                                 Press(eqKey, breathe)
                                                 Return If(breathe, 1, 0)
                                             ElseIf Air > 2 AndAlso (breathless > 0 OrElse MyX < 5) Then
                                                 Press(eqKey)
                                                 Return 1
                                             End If
                                             ' Returning -1 presses nothing on this tick, while
                                             ' Air is between 1 and 2, or above 2 with MyX at 5 or
                                             ' more before the swimmer has been out of breath.
                                             Return -1
                                         End Function
        Assert.Empty(Race(AddressOf Game_50mSwim, "Swimming key", choose))
        ' The swimmer must have run out of breath at least once, so the Shift rule is exercised.
        Assert.NotEqual(0, breathless)
        Assert.Equal(3, Infos.Where(Function(s) s.StartsWith("You Win!")).Count())
    End Sub

    <Fact>
    Sub Ending_SavesOnlyAHigherTotalAsTheHighScore()
        ' The stored high score is saved first and put back in Finally, so the test leaves the
        ' real setting unchanged.
        Dim stored As String = GetSetting("PrireZa", "SuperOlympic", "HiScore", "0")
        Try
            SaveSetting("PrireZa", "SuperOlympic", "HiScore", "100")
            Points = 150
            Run(AddressOf Ending, Sub() Press(" "))
            Assert.Equal(150, Val(GetSetting("PrireZa", "SuperOlympic", "HiScore", "0")))
            Assert.Contains("You got a HIGH SCORE!!", Flashes)
            ' After the ending, the Space press has been cleared from NowKeyCode.
            Assert.Equal("", NowKeyCode)

            Points = 120
            ' A total of 120 is below the stored 150, so the setting must stay at 150.
            Run(AddressOf Ending, Sub() Press(" "))
            Assert.Equal(150, Val(GetSetting("PrireZa", "SuperOlympic", "HiScore", "0")))
            Assert.Contains("Game Set!!", Flashes)
        Finally
            SaveSetting("PrireZa", "SuperOlympic", "HiScore", stored)
        End Try
    End Sub

    <Fact>
    Sub KeyUp_RecordsTheLowercaseLetterAndShift()
        ' OnKeyUp is protected, so it is called through reflection on Control to raise the form's
        ' KeyUp as a real key release would.
        Dim onKeyUp As MethodInfo = GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic)
        onKeyUp.Invoke(Form, {New KeyEventArgs(Keys.Q Or Keys.Shift)})
        Assert.Equal("q", NowKeyCode)
        Assert.True(ShiftKey)
        onKeyUp.Invoke(Form, {New KeyEventArgs(Keys.Space)})
        Assert.Equal(" ", NowKeyCode)
        Assert.False(ShiftKey)
    End Sub
End Class
