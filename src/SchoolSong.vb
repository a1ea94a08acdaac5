' Runs a timed cheer performance on a form, with the school song played from a MIDI file. The
' leader picture changes step by step through the Odr sequence. A timer paints a red bar under the
' lyric bitmap and scrolls it line by line, while a second timer flashes the two side pictures. In
' manual mode each Down press advances the leader and records the elapsed time in Rec, which
' SaveRec writes to a text file after the last step. In model mode AutoPlay advances the steps
' using the Tim delays. btnStart.Enabled doubles as the "not running" flag that Finish sets and
' that the loops check.
Imports System.IO
Imports System.Threading
Imports System.Reflection
Imports System.Resources

Public Class SchoolSong

    ''' <summary>
    ''' Serves both as the move timer interval in milliseconds and as the pixel height of one lyric
    ''' line in the words bitmap.
    ''' </summary>
    Const DEFAULT_INTERVAL As Integer = 100
    Const ROLL_DELAY As Integer = 50

    ''' <summary>
    ''' Indexed by the values in Odr, which range from 0 to 21; Img(0) is the resting pose.
    ''' </summary>
    Dim Img(21) As Bitmap
    ''' <summary>
    ''' SubImg(0) is the resting picture; tmrSub alternates SubImg(1) and SubImg(2).
    ''' </summary>
    Dim SubImg(2) As Bitmap
    Dim Cnt As Integer
    Dim Stp As New Stopwatch
    ''' <summary>
    ''' Leader image index for each of the 82 steps; Rec and Tim have one entry per step as well.
    ''' </summary>
    Dim Odr() As Integer = {3, 2, 3, 1, 2, 3, 1, 2, 3, 2, 3, 1, 2, 3, 2, 3, 1, 2, 3, 1, 2, 3, 2, 3, 1, 2, 3, 1, 2, 3, 1, 2, 3, 2, 3, 1, 2, 3, 2, 3, 1, 2, 3, 1, _
                            4, 5, 6, 7, 8, 9, 10, 4, 8, 9, 1, 2, 3, 2, 3, 1, 2, 3, 1, 0, 11, 12, 13, 14, 11, 15, 16, 17, 5, 1, 18, 1, 19, 1, 20, 1, 21, 1}
    ''' <summary>
    ''' Milliseconds AutoPlay waits before showing each step's image.
    ''' </summary>
    Dim Tim() As Long = {0, 459, 819, 591, 818, 237, 339, 716, 397, 559, 398, 494, 462, 638, 545, 430, 494, 559, 462, 559, 398, 467, _
                            456, 495, 432, 492, 498, 490, 509, 448, 481, 494, 480, 527, 526, 398, 591, 462, 557, 483, 429, 527, 500, 507, 559, 564, _
                            380, 205, 138, 191, 232, 237, 204, 236, 301, 240, 527, 530, 555, 511, 496, 462, 559, 414, 1312, 632, 471, 520, 416, 640, _
                            528, 519, 513, 688, 400, 448, 464, 448, 440, 432, 432, 496}
    ''' <summary>
    ''' Stopwatch reading at each Down press, one slot per step.
    ''' </summary>
    Dim Rec(81) As Long
    ''' <summary>
    ''' Gf draws lyrics on picWords.Image, and Gb paints picWords.BackgroundImage; the red fill
    ''' shows through the transparent parts of the lyric layer.
    ''' </summary>
    Dim Gf As Graphics
    Dim Gb As Graphics
    Dim Bm As Bitmap
    ''' <summary>
    ''' PtrL counts move ticks and sets the bar length. PtrS chooses which flash picture tmrSub
    ''' shows next.
    ''' </summary>
    Dim PtrL As Integer
    Dim PtrS As Integer

    Private Sub SchoolSong_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim asm As Assembly
        asm = Assembly.GetExecutingAssembly()
        Dim rm As ResourceManager
        rm = New ResourceManager(asm.GetName().Name + ".Resources", asm)

        'Load Images
        For i As Integer = 0 To 21
            ' Resource names are school00 through school21, built with a two-digit format.
            Img(i) = CType(rm.GetObject("school" & i.ToString("00")), Bitmap)
        Next
        picLeader.Image = Img(0)

        For i As Integer = 0 To 2
            SubImg(i) = CType(rm.GetObject("sub" & i.ToString), Bitmap)
        Next
        picSubL.Image = SubImg(0)
        picSubR.Image = SubImg(0)

        Bm = CType(rm.GetObject("words"), Bitmap)

        With picWords
            ' These are two separate bitmaps, so the lyrics can be cleared and redrawn without
            ' erasing the red bar behind them.
            .Image = New Bitmap(.Width, .Height)
            .BackgroundImage = New Bitmap(.Width, .Height)
            Gf = Graphics.FromImage(.Image)
            Gb = Graphics.FromImage(.BackgroundImage)
        End With
        Gb.Clear(Color.White)
        Gf.Clear(Color.Transparent)
        Gf.DrawImage(Bm, 0, 0, New Rectangle(0, 0, 540, DEFAULT_INTERVAL), GraphicsUnit.Pixel)

        Dim filename As String = Application.StartupPath
        If filename.EndsWith("\") = False Then filename += "\"
        filename += "SchoolSong.mid"
        ' The media player needs a file path, so the embedded MIDI is written next to the
        ' executable the first time, and the existing file is reused afterwards.
        If File.Exists(filename) = False Then
            Using fs As Stream = File.Open(filename, FileMode.Create) ' 書き込み
                Using bw As BinaryWriter = New BinaryWriter(fs)
                    bw.Write(My.Resources.SchoolSong)
                    bw.Close()
                End Using
                fs.Close()
            End Using
        End If

        ' Makes the label a child of the picture, so it draws on top of it at a position relative
        ' to the picture.
        picShout.Controls.Add(lblShout)
        lblShout.Location = New Point(0, 10)
        ' Stops the song from playing as soon as the URL is set; it starts only from btnStart.
        wmpCheer.settings.autoStart = False
        wmpCheer.URL = filename
    End Sub

    Private Sub SchoolSong_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        wmpCheer.Dispose()
    End Sub

    Private Sub btnStart_Click(sender As Object, e As System.EventArgs) Handles btnStart.Click

        picLeader.Image = Img(0)
        picSubL.Image = SubImg(0)
        picSubR.Image = SubImg(0)
        ' Lets the new images paint before Sleep blocks the UI thread.
        Application.DoEvents()
        Thread.Sleep(1000)

        picLeader.Image = Img(1)
        picShout.Visible = True
        Application.DoEvents()
        Thread.Sleep(1000)

        picLeader.Image = Img(2)

        Application.DoEvents()
        Thread.Sleep(500)
        Gb.Clear(Color.White)
        Gf.Clear(Color.Transparent)
        Gf.DrawImage(Bm, 0, 0, New Rectangle(0, 0, 500, DEFAULT_INTERVAL), GraphicsUnit.Pixel)
        ' Resets the step counter, the bar position and the flash state, so every run starts the
        ' same way.
        Cnt = 0
        PtrL = 2
        PtrS = 0
        picShout.Visible = False
        chkModel.Enabled = False
        btnStart.Enabled = False
        tmrMove.Interval = DEFAULT_INTERVAL
        tmrSub.Interval = 1000
        tmrMove.Enabled = True
        tmrSub.Enabled = True
        wmpCheer.Ctlcontrols.play()
        If chkModel.Checked = True Then
            ' AutoPlay runs the whole performance inside this click handler, and it returns only
            ' when the performance ends.
            AutoPlay()
        Else
            Stp.Restart()
            Stp.Start()
        End If
    End Sub

    Private Sub SchoolSong_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down   '↓キー
                If chkModel.Checked Then Exit Sub
                ' Elapsed time is read before the image changes, so each record marks the moment
                ' of the press.
                Rec(Cnt) = Stp.ElapsedMilliseconds
                picLeader.Image = Img(Odr(Cnt))
                Cnt += 1
                ' After all 82 steps are pressed, the record is saved and the form resets.
                If Cnt >= Odr.Length Then
                    Stp.Stop()
                    SaveRec()
                    Finish()
                End If
            Case Keys.Escape
                Finish()
        End Select

    End Sub


    Private Sub tmrMove_Tick(sender As System.Object, e As System.EventArgs) Handles tmrMove.Tick

        Static N As Integer = 0
        ' Each run starts at PtrL = 2, and the last one may have stopped before the reset below.
        If PtrL = 2 Then N = 0
        ' Width is (PtrL - N) * 10. At the start, PtrL = 2 and N = 0, which gives 20 px. After the
        ' roll at 35, N = 35 and PtrL = 37, which also gives 20 px.
        Gb.FillRectangle(Brushes.Red, New Rectangle(0, 0, (PtrL - N) * 10, DEFAULT_INTERVAL))
        picWords.Refresh()
        PtrL += 1

        ' At each threshold the lyrics scroll one line and the bar restarts. The interval changes
        ' at 261 and 309 set the bar speed for the later sections.
        Select Case PtrL
            Case 35
                RollUp(0)
                N = PtrL
                PtrL += 2
            Case 60
                RollUp(DEFAULT_INTERVAL)
                N = PtrL
                PtrL += 2
            Case 94
                RollUp(200)
                N = PtrL
                PtrL += 2
            Case 120
                RollUp(300)
                N = PtrL
                PtrL += 2
            Case 160
                RollUp(400)
                N = PtrL
                PtrL += 2
            Case 195
                RollUp(500)
                N = PtrL
                PtrL += 2
            Case 235
                RollUp(600)
                N = PtrL
                PtrL += 2
            Case 261
                RollUp(700)
                N = PtrL
                PtrL += 2
                tmrMove.Interval = 120
                tmrSub.Enabled = False
                picSubL.Image = SubImg(0)
                picSubR.Image = SubImg(0)

            Case 309
                RollUp(800)
                N = PtrL
                PtrL += 2
                tmrMove.Interval = 35
                tmrSub.Interval = 500
                tmrSub.Enabled = True
                picSubL.Image = SubImg(1)
                picSubR.Image = SubImg(1)
                ' Makes the next tmrSub tick show SubImg(2) first.
                PtrS = 1
            Case 348
                RollUp(900)
                N = PtrL
                PtrL += 2
            ' Stops the bar after the last line and restores the default intervals for the next
            ' run.
            Case Is >= 388
                tmrMove.Enabled = False
                tmrMove.Interval = DEFAULT_INTERVAL
                tmrSub.Interval = 1000
                N = 0
        End Select

    End Sub

    Private Sub tmrSub_Tick(sender As System.Object, e As System.EventArgs) Handles tmrSub.Tick
        ' PtrS toggles between 0 and 1, so the pictures alternate between SubImg(1) and SubImg(2).
        picSubL.Image = SubImg(PtrS + 1)
        picSubR.Image = SubImg(PtrS + 1)
        PtrS = PtrS Xor 1
    End Sub

    ''' <summary>
    ''' Stops the music and both timers, pauses one second, then restores the resting images and
    ''' re-enables the controls.
    ''' </summary>
    Private Sub Finish()
        Cnt = 0
        wmpCheer.Ctlcontrols.stop()
        tmrMove.Enabled = False
        tmrSub.Enabled = False
        Application.DoEvents()
        Thread.Sleep(1000)
        picLeader.Image = Img(0)
        picSubL.Image = SubImg(0)
        picSubR.Image = SubImg(0)

        chkModel.Enabled = True
        btnStart.Enabled = True
        ' The "Record Saved !" box leaves no control with the focus, so later Down and Escape
        ' presses would reach nothing.
        btnStart.Focus()

    End Sub

    Private Sub SaveRec()
        Dim filename As String = Application.StartupPath
        If filename.EndsWith("\") = False Then filename += "\"
        filename += "TorririxSong.txt"
        Using SWriter As StreamWriter = New StreamWriter(filename, False)
            ' The first value is the absolute time of the first press. Each later value is the gap
            ' from the previous press, in the same per-step form as Tim.
            Dim TXT As String = Rec(0).ToString()
            For i As Integer = 1 To Rec.Length - 1
                Select Case i
                    ' After these indices the line ends with ", _" and a line break, and the next
                    ' value is indented 27 spaces.
                    Case 7, 12, 20, 28, 36, 43, 55, 62, 73, 77
                        TXT += "," & (Rec(i) - Rec(i - 1)).ToString & ", _" & vbCrLf
                    Case 8, 13, 21, 29, 37, 44, 56, 63, 74, 78
                        TXT += Space(27) & (Rec(i) - Rec(i - 1)).ToString
                    Case Else
                        TXT += "," & (Rec(i) - Rec(i - 1)).ToString
                End Select
            Next
            SWriter.WriteLine(TXT)
            SWriter.Close()
        End Using
        MessageBox.Show("Record Saved !")
    End Sub

    Private Sub AutoPlay()
        Dim dtStart As DateTime
        Cnt = 0
        For I As Integer = 0 To Tim.Length - 1
            dtStart = Date.Now
            ' Busy-waits with DoEvents, so the timers, key presses and painting keep running
            ' during the delay.
            Do While (dtStart.AddMilliseconds(Tim(I)) > Date.Now)
                Application.DoEvents()
            Loop
            ' Escape calls Finish, which enables btnStart again, so the performance ends here.
            If btnStart.Enabled Then Exit Sub
            picLeader.Image = Img(Odr(Cnt))
            Application.DoEvents()
            Cnt += 1
        Next
        dtStart = Date.Now
        Do While (dtStart.AddMilliseconds(1000) > Date.Now)
            Application.DoEvents()
        Loop
        ' Holds the last pose one second, then resets, unless Escape already did.
        If btnStart.Enabled = False Then Finish()
    End Sub

    ''' <summary>
    ''' Blocks for about 500 ms while scrolling the lyric image up by one 100 px line starting from
    ''' source y = Y. The move timer is paused so it cannot tick mid-scroll.
    ''' </summary>
    Private Sub RollUp(ByVal Y As Integer)

        tmrMove.Enabled = False
        Gb.Clear(Color.White)
        For i As Integer = 1 To 10
            Gf.Clear(Color.Transparent)
            ' Source y runs from Y + 10 to Y + 100 in ten frames. For example, RollUp(100) ends
            ' showing y = 200, the next 100 px line, after about 500 ms.
            Gf.DrawImage(Bm, 0, 0, New Rectangle(0, i * 10 + Y, 700, DEFAULT_INTERVAL), GraphicsUnit.Pixel)
            picWords.Refresh()
            Application.DoEvents()
            Thread.Sleep(ROLL_DELAY)
        Next
        ' Escape during the scroll calls Finish, which enabled btnStart and stopped the timer.
        If btnStart.Enabled = False Then tmrMove.Enabled = True

    End Sub
End Class
