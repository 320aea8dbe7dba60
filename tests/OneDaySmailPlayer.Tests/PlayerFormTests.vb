Imports WMPLib

''' <summary>The two-player window: start, loading, playing, stepping, laps and layout.</summary>
Public Class PlayerFormTests

    ''' <summary>Starts the program in a process of its own with these arguments (see Program.vb).</summary>
    Private Shared Function Start(ParamArray args As String()) As String()
        ' Runs this test assembly itself with each argument in quotes; given arguments, its Main
        ' starts the program and prints five lines about the window.
        Dim info As New ProcessStartInfo("mono", """" & Reflection.Assembly.GetExecutingAssembly().Location & """ """ & String.Join(""" """, args) & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using probe As Process = Process.Start(info)
            ' Reading to the end before WaitForExit keeps a full output pipe from blocking the
            ' child, and trimming the last line feed avoids an empty last element.
            Dim lines As String() = probe.StandardOutput.ReadToEnd().TrimEnd(CChar(vbLf)).Split(CChar(vbLf))
            probe.WaitForExit()
            Return lines
        End Using
    End Function

    <Fact>
    Public Sub StartLoadsArgumentOneLeftAndArgumentTwoRightAndSkipsAMissingPath()
        Dim left As String = MakeFile("left.mp4"), right As String = MakeFile("right.mp4", 2000)
        Dim is64 As String = Environment.Is64BitOperatingSystem.ToString()
        ' The lines are the title, the left URL, the right URL, both name boxes joined by "|", and
        ' whether ButtonSlowFwd02 shows, which here equals Is64BitOperatingSystem.
        Assert.Equal({"One Day Smile Player 1.0.0.0", left, right, "left.mp4|right.mp4", is64}, Start(left, right))
        ' A missing first path leaves the left side empty, and the second argument still loads on
        ' the right instead of moving to the left.
        Assert.Equal({"One Day Smile Player 1.0.0.0", "", left, "|left.mp4", is64}, Start(left & ".missing", left))
    End Sub

    <Fact>
    Public Sub OpenButtonAndDropLoadAFileIntoTheirSide()
        Dim left As String = MakeFile("left.mp4"), right As String = MakeFile("right.mp4")
        Dim form As Form1 = NewForm()
        AnswerFileDialog(Nothing)
        Click(form, "ButtonOpenFile1")
        Assert.Equal("", Text(form, "TextBoxFileName1"))
        Assert.Equal("", Player(form, 1).URL)

        AnswerFileDialog(left)
        Click(form, "ButtonOpenFile1")
        Drop(form, "PanelRight", right)
        Assert.Equal({"left.mp4", "0", "60", "right.mp4", "0", "60"},
                     {Text(form, "TextBoxFileName1"), Text(form, "TextBoxStartPos1"), Text(form, "TextBoxLapTime1"),
                      Text(form, "TextBoxFileName2"), Text(form, "TextBoxStartPos2"), Text(form, "TextBoxLapTime2")})
        Assert.Equal({left, right}, {Player(form, 1).URL, Player(form, 2).URL})
        ' The URL setter plays when autoStart is on, so a stopped state means the file was loaded
        ' with autoStart off.
        Assert.Equal(WMPPlayState.wmppsStopped, Player(form, 1).playState)

        ' Dropping on the name box works like dropping on the panel and replaces the right file.
        Drop(form, "TextBoxFileName2", left)
        Assert.Equal("left.mp4", Text(form, "TextBoxFileName2"))
        Assert.Equal(left, Player(form, 2).URL)
        form.Close()
    End Sub

    Private Shared Function Captions(form As Form1) As String()
        Return {Text(form, "ButtonSlowFwd02"), Text(form, "ButtonSlowFwd05"), Text(form, "ButtonPlay"), Text(form, "ButtonSlowFwd2")}
    End Function

    Private Shared Function States(form As Form1) As Object()
        Return {Player(form, 1).playState, Player(form, 2).playState, Player(form, 1).settings.rate, Player(form, 2).settings.rate}
    End Function

    <Fact>
    Public Sub PlayButtonPlaysAndPausesBothTogetherAndNeedsAFile()
        Dim form As Form1 = NewForm()
        ' With no file loaded, Play changes nothing, not even its caption.
        Click(form, "ButtonPlay")
        Assert.Equal({"20%", "50%", "Play", "200%"}, Captions(form))

        Drop(form, "PanelLeft", MakeFile("a.mp4"))
        Drop(form, "PanelRight", MakeFile("b.mp4"))
        Click(form, "ButtonPlay")
        Assert.Equal({WMPPlayState.wmppsPlaying, WMPPlayState.wmppsPlaying, 1.0, 1.0}, States(form))
        Assert.Equal({"20%", "50%", "Pause", "200%"}, Captions(form))
        Click(form, "ButtonPlay")
        Assert.Equal({WMPPlayState.wmppsPaused, WMPPlayState.wmppsPaused, 1.0, 1.0}, States(form))
        Assert.Equal({"20%", "50%", "Play", "200%"}, Captions(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub RateButtonSwitchesBothToItsRateAndOnlyItReadsPause()
        Dim form As Form1 = NewForm()
        Drop(form, "PanelLeft", MakeFile("a.mp4"))
        Click(form, "ButtonSlowFwd05")
        ' Only the left side has a file, and SetState ignores a player without one, so the right
        ' stays undefined while both rates still change; the clicked button reads Pause and Play
        ' reads 100%.
        Assert.Equal({WMPPlayState.wmppsPlaying, WMPPlayState.wmppsUndefined, 0.5, 0.5}, States(form))
        Assert.Equal({"20%", "Pause", "100%", "200%"}, Captions(form))
        Click(form, "ButtonSlowFwd02")
        Assert.Equal({WMPPlayState.wmppsPlaying, WMPPlayState.wmppsUndefined, 0.2, 0.2}, States(form))
        ' Only the active rate button reads Pause; the others go back to their percentages.
        Assert.Equal({"Pause", "50%", "100%", "200%"}, Captions(form))
        Click(form, "ButtonSlowFwd2")
        Assert.Equal({"20%", "50%", "100%", "Pause"}, Captions(form))
        Click(form, "ButtonPlay")
        Assert.Equal({WMPPlayState.wmppsPlaying, WMPPlayState.wmppsUndefined, 1.0, 1.0}, States(form))
        Assert.Equal({"20%", "50%", "Pause", "200%"}, Captions(form))
        ' The first click plays at 200% and the second pauses; the rate stays 2.0 and every
        ' caption goes back to its idle text.
        Click(form, "ButtonSlowFwd2")
        Click(form, "ButtonSlowFwd2")
        Assert.Equal({WMPPlayState.wmppsPaused, WMPPlayState.wmppsUndefined, 2.0, 2.0}, States(form))
        Assert.Equal({"20%", "50%", "Play", "200%"}, Captions(form))
        form.Close()
    End Sub

    ''' <summary>A paused player is played for a moment after the seek, which may add a few ms
    ''' (less than the 9 ms the steps fall short by).</summary>
    Private Shared Sub AssertAt(expected As Double, actual As Double)
        ' The upper bound stays under 9 ms, so a step that landed on its exact target would fail.
        Assert.InRange(actual, expected, expected + 0.008)
    End Sub

    <Fact>
    Public Sub StepButtonsMoveOneSideNineMillisecondsShortAndBackButtonsMoveBoth()
        Dim form As Form1 = NewForm()
        Drop(form, "PanelLeft", MakeFile("a.mp4"))
        Drop(form, "PanelRight", MakeFile("b.mp4"))
        ' Each key completes a button name as Button, key, underscore and side; each value is the
        ' seconds that button moves.
        Dim steps As New Dictionary(Of String, Double) From {
            {"R10", -1.0}, {"R05", -0.5}, {"R01", -0.1}, {"F01", 0.1}, {"F05", 0.5}, {"F10", 1.0}}
        For Each side As Integer In {1, 2}
            For Each stepButton As KeyValuePair(Of String, Double) In steps
                ' Both players are reset to 20 before each click, so the steps don't add up.
                Seek(form, 1, 20)
                Seek(form, 2, 20)
                Click(form, "Button" & stepButton.Key & "_" & side)
                ' For example, F05 on side 1 lands at 20 + 0.5 - 0.009 = 20.491.
                AssertAt(20 + stepButton.Value - 0.009, Position(form, side))
                ' Exactly 20 means the other player is neither moved nor started.
                Assert.Equal(20.0, Position(form, 3 - side))
            Next
        Next

        Seek(form, 1, 20)
        Seek(form, 2, 4)
        ' R50 moves both players back 5 s and 9 ms: 20 gives 14.991, while 4 would give -1.009,
        ' which Rebase clamps to 0.
        Click(form, "ButtonR50")
        AssertAt(14.991, Position(form, 1))
        AssertAt(0, Position(form, 2))
        ' R30 goes on from there: 14.991 - 3 - 0.009 = 11.982.
        Click(form, "ButtonR30")
        AssertAt(11.982, Position(form, 1))
        form.Close()
    End Sub

    <Fact>
    Public Sub SetButtonCopiesThePositionIntoTheStartPointBox()
        Dim form As Form1 = NewForm()
        Drop(form, "PanelLeft", MakeFile("a.mp4"))
        Drop(form, "PanelRight", MakeFile("b.mp4"))
        Seek(form, 1, 12.3456)
        Seek(form, 2, 7.5)
        Click(form, "ButtonSetStartPos1")
        Click(form, "ButtonSetStartPos2")
        ' The position is written rounded to two decimals: 12.3456 gives "12.35" and 7.5 gives
        ' "7.50".
        Assert.Equal({"12.35", "7.50"}, {Text(form, "TextBoxStartPos1"), Text(form, "TextBoxStartPos2")})
        form.Close()
    End Sub

    ''' <summary>Start 10 and lap 60 on both sides.</summary>
    Private Shared Function LapForm() As Form1
        ' With start 10 and lap 60, the laps begin at 10, 70, 130 and so on.
        Dim form As Form1 = NewForm()
        Drop(form, "PanelLeft", MakeFile("a.mp4"))
        Drop(form, "PanelRight", MakeFile("b.mp4"))
        For Each side As Integer In {1, 2}
            Type(form, "TextBoxStartPos" & side, "10")
            Type(form, "TextBoxLapTime" & side, "60")
        Next
        Return form
    End Function

    <Fact>
    Public Sub LapButtonsJumpToTheNextOrPreviousLapStart()
        Dim form As Form1 = LapForm()
        For Each check As Tuple(Of Double, String, Double) In {
                Tuple.Create(75.0, "ButtonLapNext1", 130.0), Tuple.Create(71.0, "ButtonLapPrev1", 10.0), Tuple.Create(100.0, "ButtonLapPrev1", 70.0)}
            Seek(form, 1, check.Item1)
            Click(form, check.Item2)
            AssertAt(check.Item3, Position(form, 1))
            Seek(form, 2, check.Item1)
            Click(form, check.Item2.Replace("1", "2"))
            AssertAt(check.Item3, Position(form, 2))
            Seek(form, 1, check.Item1)
            ' Side 2 is a whole lap ahead, and the buttons without the side digit move both
            ' players while keeping that lap between them.
            Seek(form, 2, check.Item1 + 60)
            Click(form, check.Item2.TrimEnd("1"c))
            Assert.Equal({check.Item3, check.Item3 + 60}, {Position(form, 1), Position(form, 2)})
        Next
        ' The counters show the lap index plus one: 70 is index 1, shown "2", and 130 is index 2,
        ' shown "3".
        Assert.Equal({"2", "3"}, {Text(form, "TextBoxLAP1"), Text(form, "TextBoxLAP2")})
        form.Close()
    End Sub

    <Fact>
    Public Sub LapIndexEdges()
        Dim form As Form1 = LapForm()
        ' Before or at the start point the index is -1, so Lap + goes to the start point.
        Seek(form, 1, 10)
        Click(form, "ButtonLapNext")
        Assert.Equal("1", Text(form, "TextBoxLAP1"))
        Assert.Equal(10.0, Position(form, 1))
        ' In lap 0, Lap - goes back to its start, never before it.
        Seek(form, 1, 11)
        Click(form, "ButtonLapPrev")
        Assert.Equal(10.0, Position(form, 1))
        ' Exactly 2 s into a lap is no longer "at its start".
        Seek(form, 1, 72)
        Click(form, "ButtonLapPrev")
        Assert.Equal(70.0, Position(form, 1))
        ' A lap time of 0 gives index -1 instead of dividing by zero.
        Type(form, "TextBoxLapTime1", "0")
        Seek(form, 1, 500)
        Click(form, "ButtonLapNext")
        Assert.Equal({"1", "10"}, {Text(form, "TextBoxLAP1"), Position(form, 1).ToString()})
        form.Close()
    End Sub

    <Fact>
    Public Sub LapCountersFollowThePositionsAndBadTextGoesBack()
        Dim form As Form1 = LapForm()
        Seek(form, 1, 130.5)
        Seek(form, 2, 5)
        Pump(700)
        ' 130.5 is index 2, shown "3"; 5 is before the start point, which is index -1, shown "0".
        Assert.Equal({"3", "0"}, {Text(form, "TextBoxLAP1"), Text(form, "TextBoxLAP2")})

        ' Neither bad value is kept: after a tick, the start box shows the last good value with
        ' two decimals, "10.00", and the lap box shows "60".
        Type(form, "TextBoxStartPos1", "abc")
        Type(form, "TextBoxLapTime2", "")
        Pump(700)
        Assert.Equal({"10.00", "60"}, {Text(form, "TextBoxStartPos1"), Text(form, "TextBoxLapTime2")})
        form.Close()
    End Sub

    <Fact>
    Public Sub ResizeSharesTheWidthAndMovesThePanels()
        Dim form As Form1 = NewForm()
        form.Width = 1017
        Pump(50)
        Dim center As Panel = Find(Of Panel)(form, "PanelCenter")
        Dim left As Panel = Find(Of Panel)(form, "PanelLeft")
        Dim right As Panel = Find(Of Panel)(form, "PanelRight")
        ' The players split the width into two halves of 500, with the right one starting at 501.
        Assert.Equal({0, 500, 501, 500}, {Player(form, 1).Left, Player(form, 1).Width, Player(form, 2).Left, Player(form, 2).Width})
        ' Each panel is centred on its share, 500 for the centre and 250 and 750 for the sides,
        ' with the side panels pushed 30 further out.
        Assert.Equal({CInt(500 - center.Width / 2), CInt(250 - left.Width / 2 - 30), CInt(750 - right.Width / 2 + 30)},
                     {center.Left, left.Left, right.Left})
        form.Close()
    End Sub

End Class
