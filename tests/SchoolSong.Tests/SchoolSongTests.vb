Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Each test reads and writes files under Application.StartupPath and swaps Console.Out, so they
''' depend on the assembly attribute in Driver that turns off parallel test runs.
''' </summary>
Public Class SchoolSongTests

    <Fact>
    Public Sub StartShowsTheDancersAndWritesTheSongOnlyWhenMissing()
        Dim song = Path.Combine(Application.StartupPath, "SchoolSong.mid")
        ' Deleting the song first makes opening the form write it from resources, so the byte
        ' comparison below checks a freshly written file.
        File.Delete(song)
        Dim output As New StringWriter()
        Dim console0 = Console.Out
        ' The player's play and stop write a line to the console, so capturing the output shows
        ' whether opening the form started playback; setting URL calls play unless autoStart is
        ' off.
        Console.SetOut(output)
        Dim form = OpenForm()
        Try
            Assert.Equal("みどり丘学園　校歌", form.Text)
            Dim img = Field(Of Bitmap())(form, "Img")
            Dim subImg = Field(Of Bitmap())(form, "SubImg")
            Assert.Same(img(0), form.picLeader.Image)
            Assert.Same(subImg(0), form.picSubL.Image)
            Assert.Same(subImg(0), form.picSubR.Image)
            ' The pixel sampled from the words image is white before any singing; later tests
            ' expect red at the same point once the sweep has begun.
            Assert.Equal(Color.White.ToArgb(), CType(form.picWords.BackgroundImage, Bitmap).GetPixel(5, 50).ToArgb())
            Assert.Equal(Global.SchoolSong.My.Resources.SchoolSong, File.ReadAllBytes(song))
            ' The URL may be built with backslashes, so they are mapped to the platform separator
            ' before comparing.
            Assert.Equal(song, form.wmpCheer.URL.Replace("\"c, Path.DirectorySeparatorChar))
            Assert.DoesNotContain("play", output.ToString())
        Finally
            Console.SetOut(console0)
            form.Close()
        End Try

        ' Second case: an existing file must be left alone, so arbitrary text placed there has to
        ' survive another open and close.
        File.WriteAllText(song, "kept")
        OpenForm().Close()
        Assert.Equal("kept", File.ReadAllText(song))
        File.Delete(song)
    End Sub

    <Fact>
    Public Sub PracticeShowsOdrOnEachDownAndSavesTheRecord()
        Dim saved = Path.Combine(Application.StartupPath, "TorririxSong.txt")
        File.Delete(saved)
        Dim form = OpenForm()
        ' The last Down ends the run with a modal message box whose own loop blocks the test, so
        ' this timer, started just before the final press, closes every other open form and
        ' records its type name.
        Dim answer As New Timer With {.Interval = 100}
        Try
            Dim img = Field(Of Bitmap())(form, "Img")
            Dim subImg = Field(Of Bitmap())(form, "SubImg")
            Dim odr = Field(Of Integer())(form, "Odr")
            Dim box As String = Nothing
            AddHandler answer.Tick,
                Sub()
                    For Each other In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                        box = other.GetType().Name
                        other.Close()
                    Next
                End Sub
            Dim dancers As New HashSet(Of Image)
            Dim pressedAt As New List(Of Long)

            ' In practice mode the click returns at once, so the loop below drives the song with
            ' one Down per entry of Odr.
            form.btnStart.PerformClick()
            Dim clock = Stopwatch.StartNew()
            ' Each step waits about 40 ms and records the side dancer's image, then presses Down;
            ' the leader should then show Img(Odr(i)), except after the last press, when finishing
            ' resets it to Img(0).
            For i = 0 To odr.Length - 1
                Pump(40)
                dancers.Add(form.picSubL.Image)
                If i = 5 Then Assert.Equal(Color.Red.ToArgb(), CType(form.picWords.BackgroundImage, Bitmap).GetPixel(5, 50).ToArgb())
                If i = odr.Length - 1 Then answer.Start()
                ' The time is taken just before the press, so it can be matched against the
                ' durations written to the record.
                pressedAt.Add(clock.ElapsedMilliseconds)
                Press(form, Keys.Down)
                If i < odr.Length - 1 Then Assert.Same(img(odr(i)), form.picLeader.Image)
            Next

            Assert.Contains("MessageBox", box)
            Assert.Contains(subImg(1), dancers)
            Assert.Contains(subImg(2), dancers)
            Dim lines = File.ReadAllLines(saved)
            ' The record is split over lines holding these counts of numbers, 82 in all, and each
            ' number is matched to one press below.
            Assert.Equal({8, 5, 8, 8, 8, 7, 12, 7, 11, 4, 4}, lines.Select(Function(l) Regex.Matches(l, "\d+").Count))
            For i = 0 To lines.Length - 1
                ' Every line but the last ends in ", _", and every line after the first is
                ' indented by 27 spaces.
                Assert.Equal(i < lines.Length - 1, lines(i).EndsWith(", _"))
                Assert.Equal(i > 0, lines(i).StartsWith(Space(27)))
            Next
            Dim total As Long = 0
            ' Each saved number is the gap since the previous press, so the running sum should
            ' track the press times; presses at 40, 81 and 122 ms give 40, 41, 41 and totals of
            ' 40, 81 and 122, each within 30 ms.
            Dim values = Regex.Matches(String.Join("", lines), "\d+").Cast(Of Match)().ToList()
            For i = 0 To values.Count - 1
                total += CLng(values(i).Value)
                Assert.InRange(total, pressedAt(i) - 30, pressedAt(i) + 30)
            Next
            Assert.Same(img(0), form.picLeader.Image)
            Assert.True(form.btnStart.Enabled)
            Assert.True(form.chkModel.Enabled)
            Assert.True(form.btnStart.Focused)
        Finally
            answer.Dispose()
            form.Close()
            File.Delete(saved)
        End Try
    End Sub

    <Fact>
    Public Sub ModelPerformanceShowsOdrAfterTimsDelaysAndIgnoresDown()
        Dim form = OpenForm()
        ' In model mode the click blocks until the performance ends, so a 5 ms timer watches the
        ' leader and presses Down from inside that run.
        Dim poll As New Timer With {.Interval = 5}
        Try
            Dim img = Field(Of Bitmap())(form, "Img")
            Dim odr = Field(Of Integer())(form, "Odr")
            Dim tim = Field(Of Long())(form, "Tim")
            Dim shown As New List(Of Integer)
            Dim shownAt As New List(Of Long)
            Dim shout As Boolean = False
            Dim clock = Stopwatch.StartNew()
            AddHandler poll.Tick,
                Sub()
                    ' IndexOf yields -1 when the shown image is not one of Img.
                    Dim pose = Array.IndexOf(img, form.picLeader.Image)
                    If shown.Count = 0 OrElse shown.Last() <> pose Then
                        ' The shout picture must already be visible when pose 1 first appears.
                        If pose = 1 AndAlso Not shown.Contains(1) Then shout = form.picShout.Visible
                        shown.Add(pose)
                        shownAt.Add(clock.ElapsedMilliseconds)
                        ' One Down mid-performance; the sequence check below proves the model run
                        ' ignored it.
                        If shown.Count = 10 Then Press(form, Keys.Down)
                    End If
                End Sub
            form.chkModel.Checked = True
            poll.Start()
            form.btnStart.PerformClick()
            poll.Stop()

            Assert.True(shout)
            ' After the leading rest poses, the leader must show 1, then 2, then every Odr pose in
            ' order, with nothing extra from the Down.
            Assert.Equal({1, 2}.Concat(odr), shown.SkipWhile(Function(pose) pose = 0))
            ' Only the times of those poses are kept, so index 2 is the first Odr pose.
            shownAt = shownAt.Skip(shown.Count - odr.Length - 2).ToList()
            ' Each delay counts from the pose before, so pose i comes no sooner than the sum of Tim
            ' up to i; a pose may be seen up to one RollUp frame late.
            Dim due As Long = 0
            For i = 1 To tim.Length - 1
                due += tim(i)
                Assert.True(shownAt(2 + i) - shownAt(2) >= due - 60, "pose " & i & " came early")
            Next
            Assert.Same(img(0), form.picLeader.Image)
            Assert.True(form.btnStart.Enabled)
            Assert.True(form.chkModel.Enabled)
        Finally
            poll.Dispose()
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EscapeStopsTheSongAndResetsTheWindow()
        Dim output As New StringWriter()
        Dim console0 = Console.Out
        Console.SetOut(output)
        Dim form = OpenForm()
        Try
            Dim img = Field(Of Bitmap())(form, "Img")
            Dim subImg = Field(Of Bitmap())(form, "SubImg")
            form.btnStart.PerformClick()
            ' Five seconds in, the run has passed a line change, and a Down moves both the leader
            ' and the side dancers off their rest images.
            Pump(5000)
            Press(form, Keys.Down)
            Assert.NotSame(img(0), form.picLeader.Image)
            Assert.NotSame(subImg(0), form.picSubL.Image)

            ' Escape must stop the song and both timers and restore every rest image and control.
            Press(form, Keys.Escape)
            Assert.Contains("wmpCheer: stop", output.ToString())
            Assert.False(form.tmrMove.Enabled)
            Assert.False(form.tmrSub.Enabled)
            Assert.Same(img(0), form.picLeader.Image)
            Assert.Same(subImg(0), form.picSubL.Image)
            Assert.Same(subImg(0), form.picSubR.Image)
            Assert.True(form.btnStart.Enabled)
            Assert.True(form.chkModel.Enabled)

            ' The first run passed a line change; the next one still sweeps its first line.
            form.btnStart.PerformClick()
            Pump(1000)
            Assert.Equal(Color.Red.ToArgb(), CType(form.picWords.BackgroundImage, Bitmap).GetPixel(5, 50).ToArgb())
            Press(form, Keys.Escape)

            ' Escape ends a model performance: no pose follows and Finish runs once.
            Dim escape As New Timer With {.Interval = 4000}
            ' The timer fires during the blocking model run and stops itself, so Escape is pressed
            ' only once.
            AddHandler escape.Tick,
                Sub()
                    escape.Stop()
                    Press(form, Keys.Escape)
                End Sub
            form.chkModel.Checked = True
            ' Clearing the captured output means the stop count below covers only this run.
            output.GetStringBuilder().Clear()
            escape.Start()
            Dim clock = Stopwatch.StartNew()
            form.btnStart.PerformClick()
            escape.Dispose()
            ' The click returns soon after the Escape at 4 s, well before the performance would
            ' end.
            Assert.InRange(clock.ElapsedMilliseconds, 4000, 8000)
            Assert.Same(img(0), form.picLeader.Image)
            Assert.Equal(1, Regex.Matches(output.ToString(), "stop").Count)
        Finally
            Console.SetOut(console0)
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingDisposesThePlayerAndEndsTheProgram()
        ' Launcher runs the real application loop, which returns only once the main form has
        ' closed.
        Dim app As New Launcher()
        Dim form As Global.SchoolSong.SchoolSong = Nothing
        Dim playerDisposedOnClose As Boolean = False
        Dim closer As EventHandler =
            Sub()
                ' The Idle handler closes the first open form once; the Nothing check stops it
                ' from closing again on later idle calls.
                If form Is Nothing AndAlso Application.OpenForms.Count > 0 Then
                    form = CType(Application.OpenForms(0), Global.SchoolSong.SchoolSong)
                    ' The player must already be disposed when FormClosed fires.
                    AddHandler form.FormClosed, Sub() playerDisposedOnClose = form.wmpCheer.IsDisposed
                    form.Close()
                End If
            End Sub
        AddHandler Application.Idle, closer
        Try
            app.Run(New String() {})
        Finally
            RemoveHandler Application.Idle, closer
        End Try
        Assert.True(playerDisposedOnClose)
        Assert.True(form.IsDisposed)
    End Sub
End Class
