''' <summary>
''' Runs a keyboard sports game in an endless loop: a title screen, a score reset, four events in
''' fixed order, then an ending with a stored high score. Every event routine and helper shares
''' state through the module's public fields. NowKeyCode and ShiftKey are read and cleared here, and
''' each busy loop calls Application.DoEvents so the form can handle input while the code polls.
''' Stage must be set before each event because TrackMake and ManPut branch on it, and grid
''' positions become pixels through Locate.
''' </summary>
Module SuperOlympic
    ''' <summary>
    ''' A random lowercase letter from "a" to "z" that the player must press next in the race
    ''' events; it is compared with NowKeyCode.
    ''' </summary>
    Public eqKey As String              '判定対象キー
    Public NowKeyCode As String         '入力キー
    Public ShiftKey As Boolean          'シフトキー押下状況
    Public Score As Integer             'スコア
    ''' <summary>
    ''' Breath counter for the swim event, refilled to a value from 10 to 29; at zero or below, only
    ''' a Shift press moves the swimmer.
    ''' </summary>
    Public Air As Integer               '息継ぎ
    Public Points As Integer            '総合ポイント
    Public StepMax As Integer           '最大地点
    Public StepValue As Integer         '刻み幅
    ''' <summary>
    ''' Player column on the track grid; a race is won by reaching column 38.
    ''' </summary>
    Public MyX As Integer               'マイユーザーの位置
    ''' <summary>
    ''' Computer runner column, reset to 1 each scene; the race loop also stops as soon as it
    ''' reaches 38.
    ''' </summary>
    Public TekiX As Integer             '敵（PC)の位置
    ''' <summary>
    ''' Event number 1 to 4 (run, hurdle, hammer, swim), read by TrackMake and ManPut to choose
    ''' drawing and sprite placement.
    ''' </summary>
    Public Stage As Integer             'ステージ番号
    ''' <summary>
    ''' Round number 1 to 3 inside an event; a loss sets it to 999, which ends that event's round
    ''' loop once it is incremented.
    ''' </summary>
    Public Scene As Integer             'シーン番号
    '
    ' System Entry Point
    Sub Main()

        ' This loop has no exit, so after Ending returns the title screen and a new game follow.
        Do
            Title()     'Title()    :タイトル表示
            Init()      'Init()     :初期化

            ' 100m-Run 
            Stage = 1                           'ステージ番号設定
            Game_100mRun()

            ' 100m-Hurdle
            Stage = 2                           'ステージ番号設定
            ' A loss in the previous event does not end the game, because each event starts again
            ' from Scene 1.
            Game_100mHurdle()

            ' Hammer-Throw
            Stage = 3                           'ステージ番号設定
            Game_HammerThrow()

            ' 50m-Swim
            Stage = 4                           'ステージ番号設定
            Game_50mSwim()

            Ending()    'ゲーム終了
        Loop

    End Sub

    ' タイトル処理
    Sub Title()

        mainform.Show()

        mainform.lblTotalPoint.Text = ""
        mainform.PictureBox1.Visible = True
        My.Computer.Audio.Play("SOStart.wav")

        ' Busy-waits until a space is pressed; NowKeyCode stays " " afterwards, which never
        ' matches a letter key in the first race.
        Do While NowKeyCode <> " "
            Application.DoEvents()
        Loop

        mainform.PictureBox1.Visible = False
    End Sub

    '初期化処理
    Sub Init()
        ' Seeds Rnd from the system timer so the key sequence differs between games.
        Randomize()             '乱数を初期化
        Score = 0               'スコア初期化
        ' Points is the running total across all events, while Score holds only the last round's
        ' result.
        Points = 0              '総合ポイント初期化
    End Sub

    Sub Game_100mRun()

        Dim SceneName As String = ""    'シーン名

        'ステップの最大数を設定
        StepMax = 8

        'foreach SceneNo in [1..3]
        Scene = 1                   'シーン番号設定
        ' Runs rounds 1 to 3; a loss sets Scene to 999, so after the increment the condition fails
        ' and the event ends early.
        Do While Scene < 4

            MyX = 1         'マイユーザー位置
            TekiX = 1       '敵（PC）の位置

            Select Case Scene
                Case 1 : SceneName = "Preliminary contest "     '予選
                Case 2 : SceneName = "Semi Final"               '準決勝
                Case 3 : SceneName = "Final"                    '決勝
            End Select

            ' Flash blocks for about 2.5 seconds before the race is drawn.
            Flash("100m Run (" & SceneName & ")")

            'ユーザーアイコン設定
            mainform.picManA.Image = mainform.picMan1.Image
            mainform.picManB.Image = mainform.picMan5.Image

            'コース作成
            TrackMake(Stage)

            '選手配置
            ManPut()

            'スタート！
            Bang()
            ' Timer1 stays on only while the race loop runs.
            mainform.Timer1.Enabled = True

            mainform.lblInfo.Visible = True
            ' Rnd(1) lies in [0, 1), so Int(Rnd(1) * 26) is 0 to 25 and Chr gives "a" to "z".
            eqKey = Chr(CInt(97 + Int(Rnd(1) * 26)))

            '１メートルづつユーザーの位置を確認
            Do While MyX < 38 And TekiX < 38

                '走者のキーを表示／・キーを押下されたら１歩足を進める
                mainform.lblInfo.Text = "Running key;「" & eqKey & "」"
                ' The loop does not sleep; DoEvents is the only point where key events can change
                ' NowKeyCode.
                Application.DoEvents()

                ' Each correct key moves the player one column; a wrong key is simply ignored
                ' until the right one arrives.
                If NowKeyCode = eqKey Then
                    ' 指定キーと押下されたキーが同じ場合は前進
                    MyX = MyX + 1
                    ManPut()
                    eqKey = Chr(CInt(97 + Int(Rnd(1) * 26)))
                    ' Clearing the key stops one press from counting twice, which could happen
                    ' when the new random letter equals the old one.
                    NowKeyCode = ""
                End If

            Loop

            'ゴール！
            Bang(2)
            mainform.Timer1.Enabled = False

            'スコア設定・表示
            If MyX < 38 Then
                mainform.lblInfo.Text = "You lose..."
                '負けちゃったのでゲームオーバーにする
                Scene = 999
            Else
                ' The margin is weighted by the round squared; for example, a final (Scene 3) won
                ' at 38 against 30 scores 8 * 9 = 72.
                Score = (MyX - TekiX) * Scene ^ 2
                mainform.lblInfo.Text = "You Win! (" & Score & "Points)"
                Points = Points + Score
                mainform.lblTotalPoint.Text = "Total Score : " & Points & "Points"
            End If

            ' Pauses about one second so the result stays readable before the track is cleared.
            Wait(100)

            Scene = Scene + 1
            ' The Double product is rounded back into the Integer: 8 becomes 6 and then 5.
            StepMax = StepMax * 0.8           'ステップ数増加
            ' Erases the track and hides both sprites before the next round draws again.
            TrackClear()

        'Scene(SceneNo) in [1..3]
        Loop

    End Sub

    Sub Game_HammerThrow()

        Dim MyScore As Integer
        Dim mS As Integer

        ' T cycles 1 to 4 as the swing frame shown by ManPut(T), and only frame 1 is a valid
        ' release.
        Dim T As Integer            'タイミング
        Dim P As Integer            'ポイント
        Dim i As Integer            'ループカウント

        '３試合実施(１投目)
        For Scene = 1 To 3

            mainform.lblInfo.Text = ""                  'メッセージをクリア
            '走者表示
            mainform.picManA.Visible = False
            mainform.picManB.Visible = False

            Flash("Hammer Throw(" & Scene & " of 3)")

            'コース作成
            TrackMake(Stage)

            '選手クリア押下状況クリア
            NowKeyCode = ""

            'タイミングとポインターを初期化
            T = 1
            ' P counts down by Scene each tick from 50 to -50, so the swing lasts 100 ticks in
            ' round 1 but only 34 in round 3.
            P = 50

            Bang()

            mainform.lblInfo.Text = "Throw key;[SPACE BAR]"
            mainform.lblInfo.Visible = True

            Do While P > -50

                '走者の位置を移動
                ManPut(T)

                'タイミング設定
                i = 1
                If P > 0 Then i = P
                ' The tick delay equals P while P is positive, so the swing speeds up as P falls,
                ' with a floor of 1.
                Wait(i)

                'ポインター位置を進める
                P = P - Scene

                '投てきキー押下確認
                If NowKeyCode = " " Then
                    ' Pressing space sets P below -50 to end the loop at once; frame 1 marks a
                    ' throw with -999, and any other frame is a foul.
                    Select Case T
                        Case 2, 3
                            'ファール
                            P = -100
                        Case 4
                            '最悪のファール
                            P = -100
                        Case 1
                            '投てき！！
                            P = -999
                            ' Doubles the delay value; a later release has a smaller i and so
                            ' travels farther.
                            i = i * 2
                        Case Else
                    End Select
                End If

                T = T + 1
                If T > 4 Then T = 1
            Loop
            ' Running out of swing without pressing space also ends here in the foul branch.
            If P = -999 Then
                '投てきされた場合
                MyScore = 101 - i
                ' Distance example: a release at P = 30 gives i = 60 and MyScore = 41, so the ball
                ' moves 8 cells (41 / 5 = 8.2) and Points rises by 41 \ 5 = 8.
                For mS = 1 To MyScore / 5
                    mainform.picManB.Location = New Point(Locate(10 + mS), Locate(11))

                    Wait(20)
                    mainform.lblInfo.Text = "Record : " & mS * 5 & "m"
                Next

                '総合スコア
                Points = Points + (MyScore \ 5)
                mainform.lblTotalPoint.Text = "Total Score : " & Points & "Points"

                '最終地点に終息
                mainform.picManB.Location = New Point(Locate(10 + MyScore / 5), Locate(12))

                Wait(300)
            Else
                'ファールの場合
                mainform.picManB.Location = New Point(Locate(7), Locate(13))
                mainform.lblInfo.Text = "FOUL!!"
                ' Three shots signal the foul; a foul does not stop the remaining throws.
                Bang(3)               'シムガン
                Wait(300)
            End If
        Next

        ' Hammer rounds do not touch Score or set Scene to 999, so all three throws always happen.
        TrackClear()
    End Sub


    Sub Game_100mHurdle()
        Dim SceneName As String = ""    'シーン名

        'ステップの最大数を設定
        StepMax = 8

        'foreach SceneNo in [1..3]
        Scene = 1                   'シーン番号設定
        ' Same round structure, scoring and shrinking StepMax as the 100m run, with hurdles added.
        Do While Scene < 4

            MyX = 1         'マイユーザー位置
            TekiX = 1       '敵（PC）の位置

            Select Case Scene
                Case 1 : SceneName = "Preliminary contest "     '予選
                Case 2 : SceneName = "Semi Final"               '準決勝
                Case 3 : SceneName = "Final"                    '決勝
            End Select

            Flash("100m Hardle (" & SceneName & ")")

            'ユーザーアイコン設定
            mainform.picManA.Image = mainform.picMan1.Image
            mainform.picManB.Image = mainform.picMan5.Image

            'コース作成
            TrackMake(Stage)

            '選手配置
            ManPut()

            'スタート！
            Bang()
            mainform.Timer1.Enabled = True

            mainform.lblInfo.Visible = True
            eqKey = Chr(CInt(97 + Int(Rnd(1) * 26)))

            '１メートルづつユーザーの位置を確認
            Do While MyX < 38 And TekiX < 38

                '走者のキーを表示／・キーを押下されたら１歩足を進める
                mainform.lblInfo.Text = "Running key;「" & eqKey & "」" & vbCrLf & _
                    "Jump;[Shift]+key"
                Application.DoEvents()

                If NowKeyCode = eqKey Then
                    ' 指定キーと押下されたキーが同じ場合は前進
                    If ((MyX + 1) Mod 7) = 0 Then
                        ' ハードル
                        If ShiftKey = True Then
                            ' Without Shift on a hurdle the key is still used up and a new letter
                            ' chosen, so the player loses time.
                            MyX = MyX + 1
                        End If
                    Else
                        ' ハードル以外
                        If ShiftKey = True Then
                            ' 失敗
                        Else
                            ' Holding Shift on flat ground wastes the key the same way.
                            MyX = MyX + 1
                        End If
                    End If
                    ManPut()
                    eqKey = Chr(CInt(97 + Int(Rnd(1) * 26)))
                    NowKeyCode = ""
                End If

            Loop

            'ゴール！
            Bang(2)
            mainform.Timer1.Enabled = False

            'スコア設定・表示
            If MyX < 38 Then
                mainform.lblInfo.Text = "You lose..."
                Scene = 999
            Else
                Score = (MyX - TekiX) * Scene ^ 2
                mainform.lblInfo.Text = "You Win! (" & Score & "Points)"
                Points = Points + Score
                mainform.lblTotalPoint.Text = "Total Score : " & Points & "Points"
            End If

            Wait(100)

            Scene = Scene + 1
            StepMax = StepMax * 0.8           'ステップ数増加
            TrackClear()

        'Scene(SceneNo) in [1..3]
        Loop
    End Sub

    Sub Game_50mSwim()
        Dim SceneName As String = ""    'シーン名

        'ステップの最大数を設定
        StepMax = 8

        '息継ぎ
        Scene = 1
        ' Breath is set once for the whole event, so leftover breath carries from one round into
        ' the next.
        Air = 10 + Int(Rnd(1) * 20)

        'foreach SceneNo in [1..3]
        Do While Scene < 4          'シーン番号設定

            MyX = 1         'マイユーザー位置
            TekiX = 1       '敵（PC）の位置

            Select Case Scene
                Case 1 : SceneName = "Preliminary contest "     '予選
                Case 2 : SceneName = "Semi Final"               '準決勝
                Case 3 : SceneName = "Final"                    '決勝
            End Select

            Flash("50m Swim (" & SceneName & ")")

            'ユーザーアイコン設定
            mainform.picManA.Image = mainform.picMan2.Image
            mainform.picManB.Image = mainform.picMan6.Image

            'コース作成
            TrackMake(Stage)

            '選手配置
            ManPut()

            'スタート！
            Bang()
            mainform.Timer1.Enabled = True

            mainform.lblInfo.Visible = True
            eqKey = Chr(CInt(97 + Int(Rnd(1) * 26)))

            '１メートルづつユーザーの位置を確認
            Do While MyX < 38 And TekiX < 38

                '走者のキーを表示／・キーを押下されたら１歩足を進める
                mainform.lblInfo.Text = "Swimming key;「" & eqKey & "」" & vbCrLf & _
                    "Breath;[Shift]+key"
                Application.DoEvents()

                If NowKeyCode = eqKey Then
                    ' 指定キーと押下されたキーが同じ場合は前進
                    If Air <= 0 Then
                        ' 息継ぎしていない
                        If ShiftKey = True Then
                            MyX = MyX + 1
                            Air = 10 + Int(Rnd(1) * 20)
                        End If
                    Else
                        ' 息継ぎしている
                        If ShiftKey = True Then
                            ' 息継ぎしている
                            Air = 10 + Int(Rnd(1) * 20)
                        Else
                            ' 潜っている
                            MyX = MyX + 1
                        End If
                    End If

                    ManPut()
                    eqKey = Chr(CInt(97 + Int(Rnd(1) * 26)))
                    NowKeyCode = ""
                End If

            Loop

            'ゴール！
            Bang(2)
            mainform.Timer1.Enabled = False

            'スコア設定・表示
            If MyX < 38 Then
                mainform.lblInfo.Text = "You lose..."
                Scene = 999
            Else
                Score = (MyX - TekiX) * Scene ^ 2
                mainform.lblInfo.Text = "You Win! (" & Score & "Points)"
                Points = Points + Score
                mainform.lblTotalPoint.Text = "Total Score : " & Points & "Points"
            End If

            Wait(100)

            Scene = Scene + 1
            ' Swimming shrinks StepMax by one per round (8, 7, 6) instead of scaling it.
            StepMax = StepMax - 1           'ステップ数増加
            TrackClear()

            'Scene(SceneNo) in [1..3]
        Loop
    End Sub


    ' ウェイト処理
    '[再開条件] I/30秒経過　または 何らかのキー
    '
    Sub Wait(ByVal T As Integer)

        ' Runs T + 1 times at 10 ms each, so Wait(100) pauses about one second, keeping the form
        ' responsive between sleeps.
        For I As Integer = 0 To T
            '10msecづつスリープ
            System.Threading.Thread.Sleep(10)
            'キー処理のため、DoEventsを実行
            Application.DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' Blinks the message three times and then hides it: 3 * (310 + 310) + 610 ms, about 2.5
    ''' seconds.
    ''' </summary>
    Sub Flash(ByVal S As String)

        With mainform.lblFlash
            .Text = S
            For i As Integer = 1 To 3
                .Visible = False
                Wait(30)
                .Visible = True
                Wait(30)
            Next
            Wait(60)
            .Visible = False
        End With

        Application.DoEvents()
    End Sub

    Sub Ending()
        Dim MyHiScore As Integer

        My.Computer.Audio.Play("SOStart.wav")
        ' Val turns the stored text into a number, with "0" used when nothing has been saved yet.
        MyHiScore = Val(GetSetting("PrireZa", "SuperOlympic", "HiScore", "0"))


        TrackClear()
        mainform.lblTotalPoint.Visible = True
        ' Only a strictly higher total replaces the stored score, so a tie is not saved.
        If Points > MyHiScore Then
            MyHiScore = Points
            ' Str adds a leading space to positive numbers, which Val ignores when reading it
            ' back.
            SaveSetting("PrireZa", "SuperOlympic", "HiScore", Str(MyHiScore))
            Flash("You got a HIGH SCORE!!")
        Else
            Flash("Game Set!!")
        End If

        ' Leaves the final message on screen while waiting for space.
        mainform.lblFlash.Visible = True
        Do While NowKeyCode <> " "
            Application.DoEvents()
        Loop

        ' Clearing the key makes the next title screen wait for a fresh space press.
        NowKeyCode = ""
    End Sub

    'Locate(CoordsX,CoordsY)
    '座標をピクセル変換する関数
    Function Locate(ByVal I As Integer)
        ' Each grid cell is 16 pixels with a 10-pixel margin; for example, column 38 maps to 618.
        Locate = I * 16 + 10
    End Function

    'Bang Simple ver.
    Sub Bang()
        ' Waits about one second as the ready pause, then fires the start shot.
        Wait(100)
        My.Computer.Audio.Play("SOBang.wav")

    End Sub

    'Bang with Shound Gun ver.
    '    I:鳴らす回数
    Sub Bang(ByVal I As Integer)


        For J As Integer = 2 To I
            My.Computer.Audio.Play("SOBang.wav")
            Wait(15)
        Next

        My.Computer.Audio.Play("SOBang.wav")

    End Sub

    'コース作製
    Sub TrackMake(ByVal StageNo As Integer)
        Dim MyPen As System.Drawing.Pen
        Dim MyGraphics As System.Drawing.Graphics

        mainform.lblTotalPoint.Visible = True

        ' Stages 1 and 4 share one layout, stage 2 adds hurdles, and stage 3 (hammer) draws
        ' nothing.
        Select Case StageNo
            Case 1, 4           '１００ｍ競走、５０m水泳
                MyPen = New System.Drawing.Pen(Color.White, 3)
                MyPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                MyPen.DashCap = System.Drawing.Drawing2D.DashCap.Flat

                ' Drawing through CreateGraphics is not kept by the form, so a repaint can erase
                ' the track.
                MyGraphics = mainform.CreateGraphics

                For ii As Integer = 0 To 2
                    '白点
                    MyGraphics.DrawLine(MyPen, Locate(2), Locate(ii * 2 + 10) + 8, Locate(38), Locate(ii * 2 + 10) + 8)
                    'メイントラック
                    MyGraphics.DrawLine(MyPen, Locate(38), Locate(10), Locate(38), Locate(15))
                Next
                ' The Graphics and Pen are disposed explicitly because each call creates new ones.
                MyGraphics.Dispose()
                MyPen.Dispose()
            Case 2              'ハードル競走
                MyPen = New System.Drawing.Pen(Color.White, 3)
                MyPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                MyPen.DashCap = System.Drawing.Drawing2D.DashCap.Flat

                MyGraphics = mainform.CreateGraphics
                For ii As Integer = 0 To 2
                    '白点
                    MyGraphics.DrawLine(MyPen, Locate(2), Locate(ii * 2 + 10) + 8, Locate(38), Locate(ii * 2 + 10) + 8)
                    'メイントラック
                    MyGraphics.DrawLine(MyPen, Locate(38), Locate(10), Locate(38), Locate(15))
                Next
                'ハードル作成
                For i As Integer = 7 To 38 Step 7
                    ' Each hurdle is a 10-pixel post rising above rows 12 and 14, 3 pixels right
                    ' of the column start.
                    MyGraphics.DrawLine(MyPen, Locate(i) + 3, Locate(12), Locate(i) + 3, Locate(12) - 10)
                    MyGraphics.DrawLine(MyPen, Locate(i) + 3, Locate(14), Locate(i) + 3, Locate(14) - 10)
                Next
                MyGraphics.Dispose()
                MyPen.Dispose()

            Case 3

        End Select
    End Sub

    Sub TrackClear()
        Dim MyPen As System.Drawing.Pen
        Dim MyGraphics As System.Drawing.Graphics

        MyPen = New System.Drawing.Pen(Color.Black, 5)


        MyGraphics = mainform.CreateGraphics

        MyPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        MyPen.DashCap = System.Drawing.Drawing2D.DashCap.Flat

        ' Black 5-pixel lines every 4 pixels overlap into a solid band from y = 20 to 360,
        ' covering everything TrackMake draws.
        For I As Integer = 20 To 360 Step 4
            MyGraphics.DrawLine(MyPen, Locate(0), I, Locate(39), I)
        Next
        MyGraphics.Dispose()
        MyPen.Dispose()

        mainform.picManA.Visible = False
        mainform.picManB.Visible = False
        mainform.lblInfo.Text = ""
        ' The total stays hidden until the next TrackMake or Ending shows it again.
        mainform.lblTotalPoint.Visible = False
    End Sub

    Sub ManPut()
        Dim MyPosY_A As Integer
        Dim MyPosY_B As Integer

        MyPosY_A = 0
        MyPosY_B = 0
        mainform.picManA.Visible = True
        mainform.picManB.Visible = True

        ' In the hurdle event a runner standing on a hurdle column is drawn one row higher, as if
        ' jumping.
        If Stage = 2 Then
            If (MyX Mod 7) = 0 Then MyPosY_A = -1
            If (TekiX Mod 7) = 0 Then MyPosY_B = -1
        End If



        ' The player runs in row 11 and the computer runner in row 13.
        mainform.picManA.Location = New Point(Locate(MyX), Locate(11 + MyPosY_A))
        mainform.picManB.Location = New Point(Locate(TekiX), Locate(13 + MyPosY_B))
    End Sub

    Sub ManPut(ByVal I As Integer)
        mainform.picManA.Visible = True
        mainform.picManB.Visible = True


        ' Shows swing frames 1 to 4, with picManB used as the ball orbiting the thrower at column
        ' 10; other values change nothing.
        Select Case I
            Case 1
                mainform.picManA.Image = mainform.picMan2.Image
                mainform.picManB.Image = mainform.picBall.Image

                mainform.picManA.Location = New Point(Locate(10), Locate(12))
                mainform.picManB.Location = New Point(Locate(11), Locate(12))
            Case 2
                mainform.picManA.Image = mainform.picMan3.Image

                mainform.picManA.Location = New Point(Locate(10), Locate(12))
                mainform.picManB.Location = New Point(Locate(10), Locate(13))
            Case 3
                mainform.picManA.Image = mainform.picMan4.Image

                mainform.picManA.Location = New Point(Locate(10), Locate(12))
                mainform.picManB.Location = New Point(Locate(9), Locate(12))
            Case 4
                mainform.picManA.Image = mainform.picMan1.Image

                mainform.picManA.Location = New Point(Locate(10), Locate(12))
                mainform.picManB.Location = New Point(Locate(10), Locate(11))
        End Select

    End Sub

End Module
