''' <summary>
''' Plays two videos side by side for comparison and drives them together or one at a time: shared
''' rate buttons, fixed-offset seeks, and lap navigation that jumps each player to startPoint + lap
''' × lapTime. Each file is keyed by its bare name plus byte size, and its start point and lap
''' length are kept in a DataSet saved as Config.xml beside the executable. A file's row is written
''' back when another file replaces it and when the form closes. On load the form reads that config,
''' opens files given on the command line, and shows banner images fetched from a server at most
''' once a day. The text boxes are the editable source for start and lap values, and CalcLap copies
''' them into fields before any lap arithmetic.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Play state shared by both players. PlayVideo and StopVideo set it, loading a file clears it,
    ''' and SlowClick reads it to decide whether a rate button pauses or plays.
    ''' </summary>
    Dim nowPlaying As Boolean = False
    ''' <summary>
    ''' Start offsets in seconds for the left and right player. Lap positions are measured from
    ''' these.
    ''' </summary>
    Dim startPoint1 As Double = 0, startPoint2 As Double = 0
    ''' <summary>
    ''' Lap length in seconds for each player. A zero value makes CalcLap report lap -1, which
    ''' avoids a division by zero.
    ''' </summary>
    Dim lapTime1 As Double = 0, lapTime2 As Double = 0

    ''' <summary>
    ''' Zero-based lap index for each player. -1 means the position is at or before the start point,
    ''' or no lap length is set. The text boxes show lap + 1.
    ''' </summary>
    Dim lap1 As Integer = 0, lap2 As Integer = 0

    ''' <summary>
    ''' In-memory config. Its FILE_INFO table holds one row per file, found by name and size.
    ''' </summary>
    Dim dtSetFileInfo As New DataSet
    ''' <summary>
    ''' Folder of the running executable, where Config.xml and the banner images are read and
    ''' written.
    ''' </summary>
    Dim exeFilePath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

    ''' <summary>
    ''' File name without its folder, plus the size in bytes. Together they form the config lookup
    ''' key, so the same file opened from another folder finds its saved settings.
    ''' </summary>
    Dim fileName1 As String, fileSize1 As UInt64
    Dim fileName2 As String, fileSize2 As UInt64

    Dim ServerNameBanner As String = "http://www.banner-server.example"
    Dim JumpURL As String = "http://www.banner-server.example/osp/jump.html"

    ''' <summary>
    ''' Config must be loaded before AutoLoad, because SetFile1 and SetFile2 look up saved start
    ''' points in it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFileInfo()
        AutoLoad()
        Me.Text = Me.Text & " " & My.Application.Info.Version.ToString
        GetBanner()

        ' On a 64-bit system the 20% button is shown. Otherwise it is hidden, and the 50% and 200%
        ' buttons each move left by half its width plus 3 pixels.
        If Environment.Is64BitOperatingSystem = True Then
            ButtonSlowFwd02.Visible = True
        Else
            ButtonSlowFwd02.Visible = False
            ButtonSlowFwd05.Left = ButtonSlowFwd05.Left - ButtonSlowFwd02.Width / 2 - 3
            ButtonSlowFwd2.Left = ButtonSlowFwd2.Left - ButtonSlowFwd02.Width / 2 - 3
        End If
    End Sub

    ''' <summary>
    ''' Argument 0 is the executable path, so argument 1 goes to the left player and argument 2 to
    ''' the right one. SetFile ignores a path that does not exist.
    ''' </summary>
    Private Sub AutoLoad()
        Dim param As String() = Environment.GetCommandLineArgs()
        If param.Count > 1 Then
            SetFile1(param(1))
        End If
        If param.Count > 2 Then
            SetFile2(param(2))
        End If
    End Sub

    ''' <summary>
    ''' UpdateFileInfo skips an empty name, so a side with no file loaded adds no row. Typed values
    ''' reach these fields only when CalcLap or a Set button has run.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        UpdateFileInfo(fileName1, fileSize1, startPoint1, lapTime1)
        UpdateFileInfo(fileName2, fileSize2, startPoint2, lapTime2)
        SaveFileInfo()
    End Sub


    ''' <summary>
    ''' The Play button is the 100% case of SlowClick, so it shares the same play/pause toggling.
    ''' </summary>
    Private Sub ButtonPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlay.Click
        SlowClick(1)
    End Sub

    Private Sub PlayVideo()
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        AxWindowsMediaPlayer2.Ctlcontrols.play()
        nowPlaying = True
    End Sub

    Private Sub StopVideo()
        AxWindowsMediaPlayer1.Ctlcontrols.pause()
        AxWindowsMediaPlayer2.Ctlcontrols.pause()
        nowPlaying = False
    End Sub

    ''' <summary>
    ''' Players do not start playing when their URL is set. Video is stretched to fit, audio is
    ''' panned hard left and hard right so the two soundtracks stay apart, and dropped files are
    ''' accepted.
    ''' </summary>
    Sub New()

        ' この呼び出しは、Windowsフォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        AxWindowsMediaPlayer1.settings.autoStart = False
        AxWindowsMediaPlayer2.settings.autoStart = False

        AxWindowsMediaPlayer1.stretchToFit = True
        AxWindowsMediaPlayer2.stretchToFit = True

        AxWindowsMediaPlayer1.settings.balance = -50
        AxWindowsMediaPlayer2.settings.balance = 50

        AxWindowsMediaPlayer1.AllowDrop = True
        AxWindowsMediaPlayer2.AllowDrop = True

    End Sub

    ''' <summary>
    ''' Sets both positions. A player that is not playing gets a 10 ms play then pause, the same
    ''' pattern used by the step buttons, so it ends up paused at the new position.
    ''' </summary>
    Private Sub GotoPos(ByVal pTime1 As Double, ByVal pTime2 As Double)
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = pTime1
        AxWindowsMediaPlayer2.Ctlcontrols.currentPosition = pTime2

        If (AxWindowsMediaPlayer1.playState <> WMPLib.WMPPlayState.wmppsPlaying) Then
            AxWindowsMediaPlayer1.Ctlcontrols.play()
            System.Threading.Thread.Sleep(10)
            AxWindowsMediaPlayer1.Ctlcontrols.pause()
        End If

        If (AxWindowsMediaPlayer2.playState <> WMPLib.WMPPlayState.wmppsPlaying) Then
            AxWindowsMediaPlayer2.Ctlcontrols.play()
            System.Threading.Thread.Sleep(10)
            AxWindowsMediaPlayer2.Ctlcontrols.pause()
        End If

    End Sub

    ''' <summary>
    ''' Each player takes half of the width minus 17. The right player starts one pixel past the
    ''' midpoint. The center panel sits at the midpoint, and the side panels sit on the quarter
    ''' points, pushed 30 px outward. Example: Width 1017 gives fm_width 1000, players 500 wide,
    ''' right Left 501, PanelLeft centered at 220.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            Dim fm_width As Integer = Me.Width - 17
            AxWindowsMediaPlayer1.Left = 0
            ' Assigning a Double to an Integer rounds to the nearest even number on a tie, so an
            ' odd fm_width such as 1001 gives 500.
            AxWindowsMediaPlayer2.Left = (fm_width / 2) + 1

            AxWindowsMediaPlayer1.Width = fm_width / 2
            AxWindowsMediaPlayer2.Width = fm_width / 2


            PanelCenter.Left = (fm_width / 2) - (PanelCenter.Width / 2)
            PanelLeft.Left = (fm_width / 4) - (PanelLeft.Width / 2) - 30
            PanelRight.Left = fm_width * 3 / 4 - (PanelRight.Width / 2) + 30

        End If
    End Sub

    ''' <summary>
    ''' Moves both players 0.1 s forward and leaves each one paused, using a 10 ms play/pause.
    ''' </summary>
    Private Sub ButtonStepFwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition + 0.1
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        System.Threading.Thread.Sleep(10)
        AxWindowsMediaPlayer1.Ctlcontrols.pause()

        AxWindowsMediaPlayer2.Ctlcontrols.currentPosition = AxWindowsMediaPlayer2.Ctlcontrols.currentPosition + 0.1
        AxWindowsMediaPlayer2.Ctlcontrols.play()
        System.Threading.Thread.Sleep(10)
        AxWindowsMediaPlayer2.Ctlcontrols.pause()
    End Sub

    ''' <summary>
    ''' Moves both players 0.1 s back, with the same play/pause pattern as the step-forward handler.
    ''' </summary>
    Private Sub ButtonStepRwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition - 0.1
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        System.Threading.Thread.Sleep(10)
        AxWindowsMediaPlayer1.Ctlcontrols.pause()

        AxWindowsMediaPlayer2.Ctlcontrols.currentPosition = AxWindowsMediaPlayer2.Ctlcontrols.currentPosition - 0.1
        AxWindowsMediaPlayer2.Ctlcontrols.play()
        System.Threading.Thread.Sleep(10)
        AxWindowsMediaPlayer2.Ctlcontrols.pause()
    End Sub


    ''' <summary>
    ''' Toggling rule: pressing the rate that is already playing pauses both players; any other
    ''' press sets both to that rate and plays. Example: playing at 0.5, pressing 50% pauses, while
    ''' pressing 200% switches to 2.0 and keeps playing. Nothing happens if neither side has a file;
    ''' in VB a Nothing string equals "".
    ''' </summary>
    Private Sub SlowClick(ByVal pRate As Double)
        If fileName1 = "" And fileName2 = "" Then Exit Sub

        If nowPlaying = False Then
            StopVideo()
            AxWindowsMediaPlayer1.settings.rate = pRate
            AxWindowsMediaPlayer2.settings.rate = pRate
            PlayVideo()
        Else
            If AxWindowsMediaPlayer1.settings.rate = pRate And AxWindowsMediaPlayer2.settings.rate = pRate Then
                StopVideo()
            Else
                StopVideo()
                AxWindowsMediaPlayer1.settings.rate = pRate
                AxWindowsMediaPlayer2.settings.rate = pRate
                PlayVideo()
            End If
        End If

        ' Captions are reset first. While playing, the Play button reads 100% and only the active
        ' rate's button reads Pause.
        ButtonSlowFwd02.Text = "20%"
        ButtonSlowFwd05.Text = "50%"
        ButtonPlay.Text = "Play"
        ButtonSlowFwd2.Text = "200%"
        If nowPlaying = True Then
            ButtonPlay.Text = "100%"
            ' Exact Double matching works because pRate only ever comes from the four literal
            ' values in the click handlers.
            Select Case pRate
                Case 0.2
                    ButtonSlowFwd02.Text = "Pause"
                Case 0.5
                    ButtonSlowFwd05.Text = "Pause"
                Case 1.0
                    ButtonPlay.Text = "Pause"
                Case 2.0
                    ButtonSlowFwd2.Text = "Pause"
            End Select
        End If

    End Sub
    Private Sub ButtonSlowFwd05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSlowFwd05.Click
        SlowClick(0.5)
    End Sub
    Private Sub ButtonSlowFwd02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSlowFwd02.Click
        SlowClick(0.2)
    End Sub
    Private Sub ButtonSlowFwd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSlowFwd2.Click
        SlowClick(2.0)
    End Sub
    ''' <summary>
    ''' Accepts only file drops. The panel and the text box share this handler.
    ''' </summary>
    Private Sub TextBoxFileName2_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelRight.DragEnter, TextBoxFileName2.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    ''' <summary>
    ''' An empty path (a cancelled dialog) or a missing file leaves the right player unchanged.
    ''' </summary>
    Private Sub SetFile2(ByVal pFileName As String)
        If pFileName = "" Then Exit Sub
        If Not System.IO.File.Exists(pFileName) Then Exit Sub

        ' Must run before fileName2 and fileSize2 are overwritten, because it stores the outgoing
        ' file's settings under its own key.
        UpdateFileInfo(fileName2, fileSize2, startPoint2, lapTime2)

        TextBoxFileName2.Text = System.IO.Path.GetFileName(pFileName)
        AxWindowsMediaPlayer2.URL = pFileName
        nowPlaying = False

        fileName2 = System.IO.Path.GetFileName(pFileName)
        fileSize2 = New System.IO.FileInfo(pFileName).Length

        ' Fills the start and lap text boxes from the config, or with the defaults 0 and 60. The
        ' line below then seeks to that start point.
        SetStartPointAndLapTime2()
        AxWindowsMediaPlayer2.Ctlcontrols.currentPosition = CDbl(TextBoxStartPos2.Text)
    End Sub
    Private Sub TextBoxFileName2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelRight.DragDrop, TextBoxFileName2.DragDrop
        ' Only the first of several dropped files is loaded.
        SetFile2(e.Data.GetData(DataFormats.FileDrop)(0))
    End Sub
    Private Sub TextBoxFileName1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBoxFileName1.DragEnter, PanelLeft.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    ''' <summary>
    ''' Same steps as SetFile2, for the left player and its own fields.
    ''' </summary>
    Private Sub SetFile1(ByVal pFileName As String)
        If pFileName = "" Then Exit Sub
        If Not System.IO.File.Exists(pFileName) Then Exit Sub

        UpdateFileInfo(fileName1, fileSize1, startPoint1, lapTime1)

        TextBoxFileName1.Text = System.IO.Path.GetFileName(pFileName)
        AxWindowsMediaPlayer1.URL = pFileName
        nowPlaying = False

        fileName1 = System.IO.Path.GetFileName(pFileName)
        fileSize1 = New System.IO.FileInfo(pFileName).Length

        SetStartPointAndLapTime1()
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = CDbl(TextBoxStartPos1.Text)
    End Sub
    Private Sub TextBoxFileName1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBoxFileName1.DragDrop, PanelLeft.DragDrop
        SetFile1(e.Data.GetData(DataFormats.FileDrop)(0))
    End Sub

    ''' <summary>
    ''' Moves both players half a second forward and leaves them paused.
    ''' </summary>
    Private Sub ButtonStepFwd05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition + 0.5
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        System.Threading.Thread.Sleep(10)
        AxWindowsMediaPlayer1.Ctlcontrols.pause()

        AxWindowsMediaPlayer2.Ctlcontrols.currentPosition = AxWindowsMediaPlayer2.Ctlcontrols.currentPosition + 0.5
        AxWindowsMediaPlayer2.Ctlcontrols.play()
        System.Threading.Thread.Sleep(10)
        AxWindowsMediaPlayer2.Ctlcontrols.pause()

    End Sub

    ''' <summary>
    ''' Opens the jump page with the system's default handler for the address.
    ''' </summary>
    Private Sub PictureBoxBunner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxBunnerMain.Click, PictureBoxBunnerFill.Click
        System.Diagnostics.Process.Start(JumpURL)
    End Sub

    ''' <summary>
    ''' Returns "" when the dialog is cancelled. SetFile1 and SetFile2 treat that as doing nothing.
    ''' </summary>
    Private Function FileOpen() As String
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Return OpenFileDialog1.FileName
        Else
            Return ""
        End If
    End Function

    Private Sub ButtonOpenFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenFile1.Click
        SetFile1(FileOpen())
    End Sub
    Private Sub ButtonOpenFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenFile2.Click
        SetFile2(FileOpen())
    End Sub

    ''' <summary>
    ''' Keeps the field and the text box in step. The text box shows two decimals, for example
    ''' 12.3456 becomes "12.35".
    ''' </summary>
    Private Sub SetStartPos1(ByVal pPos As Double)
        startPoint1 = pPos
        TextBoxStartPos1.Text = pPos.ToString("0.00")
    End Sub
    Private Sub SetStartPos2(ByVal pPos As Double)
        startPoint2 = pPos
        TextBoxStartPos2.Text = pPos.ToString("0.00")
    End Sub
    Private Sub ButtonSetStartPos1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetStartPos1.Click
        SetStartPos1(AxWindowsMediaPlayer1.Ctlcontrols.currentPosition)
    End Sub
    Private Sub ButtonSetStartPos2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetStartPos2.Click
        SetStartPos2(AxWindowsMediaPlayer2.Ctlcontrols.currentPosition)
    End Sub

    ''' <summary>
    ''' Copies the four text boxes into fields through implicit conversion. A box that does not
    ''' parse is rewritten from the field's current value, so bad input reverts. Example: "abc" in
    ''' TextBoxLapTime1 with lapTime1 = 60 puts "60" back. Lap times are shown without decimals.
    ''' </summary>
    Private Sub SetStartPoint()
        Try
            startPoint1 = TextBoxStartPos1.Text
        Catch ex As Exception
            TextBoxStartPos1.Text = startPoint1.ToString("0.00")
        End Try
        Try
            startPoint2 = TextBoxStartPos2.Text
        Catch ex As Exception
            TextBoxStartPos2.Text = startPoint2.ToString("0.00")
        End Try
        Try
            lapTime1 = TextBoxLapTime1.Text
        Catch ex As Exception
            TextBoxLapTime1.Text = lapTime1.ToString("0")
        End Try
        Try
            lapTime2 = TextBoxLapTime2.Text
        Catch ex As Exception
            TextBoxLapTime2.Text = lapTime2.ToString("0")
        End Try
    End Sub

    ''' <summary>
    ''' Goes to the start of the current lap. If the player is already within 2 s of it and the lap
    ''' is above 0, it goes one lap earlier instead. Example with start 10 and lap 60: at 75 it
    ''' jumps to 70; pressed again at 70 it jumps to 10.
    ''' </summary>
    Private Sub ButtonLapPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLapPrev.Click
        CalcLap()
        If (Math.Abs(startPoint1 + lap1 * lapTime1 - AxWindowsMediaPlayer1.Ctlcontrols.currentPosition) < 2) AndAlso lap1 > 0 Then
            lap1 = lap1 - 1
        End If
        If (Math.Abs(startPoint2 + lap2 * lapTime2 - AxWindowsMediaPlayer2.Ctlcontrols.currentPosition) < 2) AndAlso lap2 > 0 Then
            lap2 = lap2 - 1
        End If
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = startPoint1 + lap1 * lapTime1
        AxWindowsMediaPlayer2.Ctlcontrols.currentPosition = startPoint2 + lap2 * lapTime2

        UpdateLap()
    End Sub

    ''' <summary>
    ''' Advances one lap past the lap containing the current position. Example with start 10 and lap
    ''' 60: at 75 (lap 1) it jumps to 130. Before the start, lap -1 becomes 0, which is the start
    ''' point itself.
    ''' </summary>
    Private Sub ButtonLapNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLapNext.Click
        CalcLap()

        lap1 = lap1 + 1
        lap2 = lap2 + 1
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = startPoint1 + lap1 * lapTime1
        AxWindowsMediaPlayer2.Ctlcontrols.currentPosition = startPoint2 + lap2 * lapTime2

        UpdateLap()
    End Sub

    ''' <summary>
    ''' Syncs the text boxes into fields first, then computes lap = truncate((position - start) /
    ''' lapTime). Example: start 10, lap 60, position 75 gives 65/60 = 1.08, so lap 1, shown as 2. A
    ''' position at or before the start, or a zero lap time, gives -1, shown as 0.
    ''' </summary>
    Private Sub CalcLap()
        Dim po1 As Double, po2 As Double
        SetStartPoint()
        po1 = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition
        po2 = AxWindowsMediaPlayer2.Ctlcontrols.currentPosition
        If lapTime1 <> 0 Then
            If po1 <= startPoint1 Then
                lap1 = -1
            Else
                lap1 = Math.Truncate((po1 - startPoint1) / lapTime1)
            End If
        Else
            lap1 = -1
        End If
        If lapTime2 <> 0 Then
            If po2 <= startPoint2 Then
                lap2 = -1
            Else
                lap2 = Math.Truncate((po2 - startPoint2) / lapTime2)
            End If
        Else
            lap2 = -1
        End If
    End Sub


    ''' <summary>
    ''' Display is one-based, so lap index 0 is shown as 1.
    ''' </summary>
    Private Sub UpdateLap()
        TextBoxLAP1.Text = (lap1 + 1).ToString
        TextBoxLAP2.Text = (lap2 + 1).ToString
    End Sub


    ''' <summary>
    ''' Refreshes the lap display on each tick. Each tick also copies any text box edits into the
    ''' fields through CalcLap.
    ''' </summary>
    Private Sub TimerLap_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLap.Tick

        CalcLap()
        UpdateLap()

    End Sub

    ''' <summary>
    ''' Same rule as ButtonLapPrev, applied to the left player only. A paused player is nudged with
    ''' a 1 ms play/pause.
    ''' </summary>
    Private Sub ButtonLapPrev1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLapPrev1.Click
        CalcLap()
        If (Math.Abs(startPoint1 + lap1 * lapTime1 - AxWindowsMediaPlayer1.Ctlcontrols.currentPosition) < 2) AndAlso lap1 > 0 Then
            lap1 = lap1 - 1
        End If
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = startPoint1 + lap1 * lapTime1

        UpdateLap()

        If (AxWindowsMediaPlayer1.playState <> WMPLib.WMPPlayState.wmppsPlaying) Then
            AxWindowsMediaPlayer1.Ctlcontrols.play()
            System.Threading.Thread.Sleep(1)
            AxWindowsMediaPlayer1.Ctlcontrols.pause()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as ButtonLapNext, applied to the left player only.
    ''' </summary>
    Private Sub ButtonLapNext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLapNext1.Click
        CalcLap()

        lap1 = lap1 + 1
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = startPoint1 + lap1 * lapTime1

        UpdateLap()
        If (AxWindowsMediaPlayer1.playState <> WMPLib.WMPPlayState.wmppsPlaying) Then
            AxWindowsMediaPlayer1.Ctlcontrols.play()
            System.Threading.Thread.Sleep(1)
            AxWindowsMediaPlayer1.Ctlcontrols.pause()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as ButtonLapPrev, applied to the right player only.
    ''' </summary>
    Private Sub ButtonLapPrev2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLapPrev2.Click
        CalcLap()

        If (Math.Abs(startPoint2 + lap2 * lapTime2 - AxWindowsMediaPlayer2.Ctlcontrols.currentPosition) < 2) AndAlso lap2 > 0 Then
            lap2 = lap2 - 1
        End If
        AxWindowsMediaPlayer2.Ctlcontrols.currentPosition = startPoint2 + lap2 * lapTime2

        UpdateLap()

        If (AxWindowsMediaPlayer2.playState <> WMPLib.WMPPlayState.wmppsPlaying) Then
            AxWindowsMediaPlayer2.Ctlcontrols.play()
            System.Threading.Thread.Sleep(1)
            AxWindowsMediaPlayer2.Ctlcontrols.pause()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as ButtonLapNext, applied to the right player only.
    ''' </summary>
    Private Sub ButtonLapNext2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLapNext2.Click
        CalcLap()

        lap2 = lap2 + 1
        AxWindowsMediaPlayer2.Ctlcontrols.currentPosition = startPoint2 + lap2 * lapTime2

        UpdateLap()
        If (AxWindowsMediaPlayer2.playState <> WMPLib.WMPPlayState.wmppsPlaying) Then
            AxWindowsMediaPlayer2.Ctlcontrols.play()
            System.Threading.Thread.Sleep(1)
            AxWindowsMediaPlayer2.Ctlcontrols.pause()
        End If
    End Sub

    ''' <summary>
    ''' Every shift is reduced by 0.009 s, so +0.1 moves 0.091 s and -0.1 moves 0.109 s back. A
    ''' player that is not playing is nudged with a 1 ms play/pause and left paused.
    ''' </summary>
    Private Sub PlayPointOffset(ByVal pOffsetTime As Double, ByVal pPlayer As AxWMPLib.AxWindowsMediaPlayer)
        pPlayer.Ctlcontrols.currentPosition = pPlayer.Ctlcontrols.currentPosition + pOffsetTime - 0.009
        If (pPlayer.playState <> WMPLib.WMPPlayState.wmppsPlaying) Then
            pPlayer.Ctlcontrols.play()
            System.Threading.Thread.Sleep(1)
            pPlayer.Ctlcontrols.pause()
        End If

    End Sub

    Private Sub ButtonF01_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF01_1.Click
        PlayPointOffset(0.1, AxWindowsMediaPlayer1)
    End Sub

    Private Sub ButtonF05_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF05_1.Click
        PlayPointOffset(0.5, AxWindowsMediaPlayer1)
    End Sub

    Private Sub ButtonF10_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF10_1.Click
        PlayPointOffset(1.0, AxWindowsMediaPlayer1)
    End Sub

    Private Sub ButtonR10_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR10_1.Click
        PlayPointOffset(-1.0, AxWindowsMediaPlayer1)
    End Sub

    Private Sub ButtonR05_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR05_1.Click
        PlayPointOffset(-0.5, AxWindowsMediaPlayer1)
    End Sub

    Private Sub ButtonR01_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR01_1.Click
        PlayPointOffset(-0.1, AxWindowsMediaPlayer1)
    End Sub

    Private Sub ButtonF01_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF01_2.Click
        PlayPointOffset(0.1, AxWindowsMediaPlayer2)
    End Sub

    Private Sub ButtonF05_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF05_2.Click
        PlayPointOffset(0.5, AxWindowsMediaPlayer2)
    End Sub

    Private Sub ButtonF10_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF10_2.Click
        PlayPointOffset(1.0, AxWindowsMediaPlayer2)
    End Sub

    Private Sub ButtonR10_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR10_2.Click
        PlayPointOffset(-1.0, AxWindowsMediaPlayer2)
    End Sub

    Private Sub ButtonR05_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR05_2.Click
        PlayPointOffset(-0.5, AxWindowsMediaPlayer2)
    End Sub

    Private Sub ButtonR01_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR01_2.Click
        PlayPointOffset(-0.1, AxWindowsMediaPlayer2)
    End Sub

    ''' <summary>
    ''' Moves both players back by the same amount. Each call applies the 0.009 s reduction on its
    ''' own, so the two players stay aligned relative to each other.
    ''' </summary>
    Private Sub ButtonR50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR50.Click
        PlayPointOffset(-5.0, AxWindowsMediaPlayer1)
        PlayPointOffset(-5.0, AxWindowsMediaPlayer2)
    End Sub
    Private Sub ButtonR30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR30.Click
        PlayPointOffset(-3.0, AxWindowsMediaPlayer1)
        PlayPointOffset(-3.0, AxWindowsMediaPlayer2)
    End Sub
    ''' <summary>
    ''' A missing Config.xml gives a new set named CONFIG. The FILE_INFO table and its four typed
    ''' columns are created whenever the table is absent, whether the file is new or was read
    ''' without it.
    ''' </summary>
    Private Sub LoadFileInfo()
        Dim xmlFileName As String = exeFilePath & "\Config.xml"
        If System.IO.File.Exists(xmlFileName) = True Then
            ' Clearing first stops tables from the field initializer mixing with those read from
            ' the file.
            dtSetFileInfo.Tables.Clear()
            dtSetFileInfo.ReadXml(xmlFileName)
        Else
            dtSetFileInfo = New DataSet("CONFIG")
        End If
        If dtSetFileInfo.Tables("FILE_INFO") Is Nothing Then
            Dim dt As DataTable = dtSetFileInfo.Tables.Add("FILE_INFO")
            dt.Columns.Add("FILE_NAME", System.Type.GetType("System.String"))
            dt.Columns.Add("FILE_SIZE", System.Type.GetType("System.Int64"))
            dt.Columns.Add("START_POINT", System.Type.GetType("System.Double"))
            dt.Columns.Add("LAP_TIME", System.Type.GetType("System.Double"))
        End If
    End Sub

    ''' <summary>
    ''' Writes the whole set, replacing any existing Config.xml.
    ''' </summary>
    Private Sub SaveFileInfo()
        Dim xmlFileName As String = exeFilePath & "\Config.xml"
        dtSetFileInfo.WriteXml(xmlFileName)
    End Sub

    ''' <summary>
    ''' Defaults of start 0 and lap 60 apply when no row matches. Apostrophes are doubled so a name
    ''' like it's.mp4 becomes 'it''s.mp4' inside the Select filter.
    ''' </summary>
    Private Sub SetStartPointAndLapTime1()
        TextBoxStartPos1.Text = "0"
        TextBoxLapTime1.Text = "60"
        If dtSetFileInfo.Tables("FILE_INFO") Is Nothing Then
            Exit Sub
        End If
        Dim dr() As DataRow = dtSetFileInfo.Tables("FILE_INFO").Select("FILE_NAME='" & fileName1.Replace("'", "''") & "' and FILE_SIZE=" & fileSize1.ToString)
        If dr.Count > 0 Then
            TextBoxStartPos1.Text = dr(0).Item("START_POINT").ToString
            TextBoxLapTime1.Text = dr(0).Item("LAP_TIME").ToString
        End If
    End Sub

    Private Sub SetStartPointAndLapTime2()
        TextBoxStartPos2.Text = "0"
        TextBoxLapTime2.Text = "60"
        If dtSetFileInfo.Tables("FILE_INFO") Is Nothing Then
            Exit Sub
        End If
        Dim dr() As DataRow = dtSetFileInfo.Tables("FILE_INFO").Select("FILE_NAME='" & fileName2.Replace("'", "''") & "' and FILE_SIZE=" & fileSize2.ToString)
        If dr.Count > 0 Then
            TextBoxStartPos2.Text = dr(0).Item("START_POINT").ToString
            TextBoxLapTime2.Text = dr(0).Item("LAP_TIME").ToString
        End If
    End Sub
    ''' <summary>
    ''' Inserts or updates by name and size. The first matching row gets the new values; otherwise a
    ''' new row is added. Nothing is written for an empty name or when the table is missing.
    ''' </summary>
    Private Sub UpdateFileInfo(ByVal pFileName As String, ByVal pFileSize As Long, ByVal pStartPoint As Double, ByVal pLapTime As Double)
        If pFileName = "" Then Exit Sub
        If dtSetFileInfo.Tables("FILE_INFO") Is Nothing Then Exit Sub
        Dim dr() As DataRow = dtSetFileInfo.Tables("FILE_INFO").Select("FILE_NAME='" & pFileName.Replace("'", "''") & "' and FILE_SIZE=" & pFileSize.ToString)
        If dr.Count > 0 Then
            dr(0).Item("START_POINT") = pStartPoint
            dr(0).Item("LAP_TIME") = pLapTime
        Else
            Dim row As DataRow
            row = dtSetFileInfo.Tables("FILE_INFO").NewRow
            row.Item("FILE_NAME") = pFileName
            row.Item("FILE_SIZE") = pFileSize
            row.Item("START_POINT") = pStartPoint
            row.Item("LAP_TIME") = pLapTime
            dtSetFileInfo.Tables("FILE_INFO").Rows.Add(row)
        End If
    End Sub


    ''' <summary>
    ''' Shows FormChkUpdate during the work. If banner-main.png exists but is over a day old and the
    ''' server answers, both images are downloaded again. If it is missing, both are downloaded with
    ''' no connectivity check. Any failure is swallowed, so startup continues without banners.
    ''' </summary>
    Private Sub GetBanner()

        FormChkUpdate.Show()
        ' Update paints the form now, since the rest of this method blocks the UI thread.
        FormChkUpdate.Update()
        System.Threading.Thread.Sleep(10)

        Try

            If System.IO.File.Exists(exeFilePath & "\banner-main.png") Then
                ' Freshness is judged only by the main banner's timestamp; banner-fill.png is
                ' refreshed along with it.
                If System.IO.File.GetLastWriteTime(exeFilePath & "\banner-main.png") < Now.AddDays(-1) Then
                    If IsInternetConnected() = True Then
                        Using wc As New System.Net.WebClient
                            wc.DownloadFile(ServerNameBanner & "/osp/banner-main.png", exeFilePath & "\banner-main.png")
                            wc.DownloadFile(ServerNameBanner & "/osp/banner-fill.png", exeFilePath & "\banner-fill.png")
                        End Using
                    End If
                End If
                PictureBoxBunnerMain.Load(System.IO.Path.Combine(exeFilePath, "banner-main.png"))
                PictureBoxBunnerFill.Load(System.IO.Path.Combine(exeFilePath, "banner-fill.png"))
            Else
                Using wc As New System.Net.WebClient
                    wc.DownloadFile(ServerNameBanner & "/osp/banner-main.png", exeFilePath & "\banner-main.png")
                    wc.DownloadFile(ServerNameBanner & "/osp/banner-fill.png", exeFilePath & "\banner-fill.png")
                End Using
                PictureBoxBunnerMain.Load(System.IO.Path.Combine(exeFilePath, "banner-main.png"))
                PictureBoxBunnerFill.Load(System.IO.Path.Combine(exeFilePath, "banner-fill.png"))
            End If

        Catch ex As Exception
        End Try
        ' The fill banner sits right after the main banner, and together they span 661 px.
        ' Example: a main banner 400 wide leaves the fill banner 261 wide at Left 400.
        PictureBoxBunnerFill.Left = PictureBoxBunnerMain.Width
        PictureBoxBunnerFill.Width = 661 - PictureBoxBunnerMain.Width
        ' Keeps the FormChkUpdate form visible for one second before closing it.
        System.Threading.Thread.Sleep(1000)
        FormChkUpdate.Close()
    End Sub

    ''' <summary>
    ''' A quick local check for any network comes first, then a HEAD request to the banner server
    ''' root. Any exception, including the WebException that GetResponse throws for an error status,
    ''' returns False.
    ''' </summary>
    Private Function IsInternetConnected() As Boolean

        If Not System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
            Return False
        End If

        Dim req As System.Net.HttpWebRequest = Nothing
        Dim res As System.Net.HttpWebResponse = Nothing
        Try
            req = System.Net.HttpWebRequest.Create(ServerNameBanner)
            req.Method = "HEAD"
            res = req.GetResponse()
            ' The Finally block still runs after this Return, so the response is always closed.
            Return True
        Catch
        Finally
            If res IsNot Nothing Then res.Close()
        End Try

        Return False

    End Function

End Class
