<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.AxWindowsMediaPlayer2 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.ButtonPlay = New System.Windows.Forms.Button()
        Me.ButtonSlowFwd05 = New System.Windows.Forms.Button()
        Me.ButtonSlowFwd02 = New System.Windows.Forms.Button()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.TextBoxLAP1 = New System.Windows.Forms.TextBox()
        Me.ButtonLapPrev1 = New System.Windows.Forms.Button()
        Me.ButtonLapNext1 = New System.Windows.Forms.Button()
        Me.ButtonOpenFile1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxLapTime1 = New System.Windows.Forms.TextBox()
        Me.ButtonSetStartPos1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxStartPos1 = New System.Windows.Forms.TextBox()
        Me.TextBoxFileName1 = New System.Windows.Forms.TextBox()
        Me.ButtonR10_1 = New System.Windows.Forms.Button()
        Me.ButtonR05_1 = New System.Windows.Forms.Button()
        Me.ButtonR01_1 = New System.Windows.Forms.Button()
        Me.ButtonF10_1 = New System.Windows.Forms.Button()
        Me.ButtonF05_1 = New System.Windows.Forms.Button()
        Me.ButtonF01_1 = New System.Windows.Forms.Button()
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.TextBoxLAP2 = New System.Windows.Forms.TextBox()
        Me.ButtonLapPrev2 = New System.Windows.Forms.Button()
        Me.ButtonLapNext2 = New System.Windows.Forms.Button()
        Me.ButtonOpenFile2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxLapTime2 = New System.Windows.Forms.TextBox()
        Me.ButtonSetStartPos2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxStartPos2 = New System.Windows.Forms.TextBox()
        Me.TextBoxFileName2 = New System.Windows.Forms.TextBox()
        Me.ButtonR10_2 = New System.Windows.Forms.Button()
        Me.ButtonR05_2 = New System.Windows.Forms.Button()
        Me.ButtonR01_2 = New System.Windows.Forms.Button()
        Me.ButtonF10_2 = New System.Windows.Forms.Button()
        Me.ButtonF05_2 = New System.Windows.Forms.Button()
        Me.ButtonF01_2 = New System.Windows.Forms.Button()
        Me.ButtonLapPrev = New System.Windows.Forms.Button()
        Me.ButtonLapNext = New System.Windows.Forms.Button()
        Me.PictureBoxBunnerMain = New System.Windows.Forms.PictureBox()
        Me.PanelCenter = New System.Windows.Forms.Panel()
        Me.ButtonSlowFwd2 = New System.Windows.Forms.Button()
        Me.ButtonR50 = New System.Windows.Forms.Button()
        Me.ButtonR30 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TimerLap = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxBunnerFill = New System.Windows.Forms.PictureBox()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxWindowsMediaPlayer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLeft.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        CType(Me.PictureBoxBunnerMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCenter.SuspendLayout()
        CType(Me.PictureBoxBunnerFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(0, 0)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(330, 268)
        Me.AxWindowsMediaPlayer1.TabIndex = 0
        '
        'AxWindowsMediaPlayer2
        '
        Me.AxWindowsMediaPlayer2.AllowDrop = True
        Me.AxWindowsMediaPlayer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AxWindowsMediaPlayer2.Enabled = True
        Me.AxWindowsMediaPlayer2.Location = New System.Drawing.Point(331, 0)
        Me.AxWindowsMediaPlayer2.Name = "AxWindowsMediaPlayer2"
        Me.AxWindowsMediaPlayer2.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer2.Size = New System.Drawing.Size(330, 268)
        Me.AxWindowsMediaPlayer2.TabIndex = 1
        '
        'ButtonPlay
        '
        Me.ButtonPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPlay.Location = New System.Drawing.Point(34, 35)
        Me.ButtonPlay.Name = "ButtonPlay"
        Me.ButtonPlay.Size = New System.Drawing.Size(75, 40)
        Me.ButtonPlay.TabIndex = 0
        Me.ButtonPlay.TabStop = False
        Me.ButtonPlay.Text = "Play"
        Me.ButtonPlay.UseVisualStyleBackColor = True
        '
        'ButtonSlowFwd05
        '
        Me.ButtonSlowFwd05.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSlowFwd05.Location = New System.Drawing.Point(49, 7)
        Me.ButtonSlowFwd05.Name = "ButtonSlowFwd05"
        Me.ButtonSlowFwd05.Size = New System.Drawing.Size(48, 23)
        Me.ButtonSlowFwd05.TabIndex = 14
        Me.ButtonSlowFwd05.TabStop = False
        Me.ButtonSlowFwd05.Text = "50%"
        Me.ButtonSlowFwd05.UseVisualStyleBackColor = True
        '
        'ButtonSlowFwd02
        '
        Me.ButtonSlowFwd02.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSlowFwd02.Location = New System.Drawing.Point(3, 7)
        Me.ButtonSlowFwd02.Name = "ButtonSlowFwd02"
        Me.ButtonSlowFwd02.Size = New System.Drawing.Size(45, 23)
        Me.ButtonSlowFwd02.TabIndex = 15
        Me.ButtonSlowFwd02.TabStop = False
        Me.ButtonSlowFwd02.Text = "20%"
        Me.ButtonSlowFwd02.UseVisualStyleBackColor = True
        '
        'PanelLeft
        '
        Me.PanelLeft.AllowDrop = True
        Me.PanelLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLeft.Controls.Add(Me.TextBoxLAP1)
        Me.PanelLeft.Controls.Add(Me.ButtonLapPrev1)
        Me.PanelLeft.Controls.Add(Me.ButtonLapNext1)
        Me.PanelLeft.Controls.Add(Me.ButtonOpenFile1)
        Me.PanelLeft.Controls.Add(Me.Label3)
        Me.PanelLeft.Controls.Add(Me.TextBoxLapTime1)
        Me.PanelLeft.Controls.Add(Me.ButtonSetStartPos1)
        Me.PanelLeft.Controls.Add(Me.Label2)
        Me.PanelLeft.Controls.Add(Me.TextBoxStartPos1)
        Me.PanelLeft.Controls.Add(Me.TextBoxFileName1)
        Me.PanelLeft.Controls.Add(Me.ButtonR10_1)
        Me.PanelLeft.Controls.Add(Me.ButtonR05_1)
        Me.PanelLeft.Controls.Add(Me.ButtonR01_1)
        Me.PanelLeft.Controls.Add(Me.ButtonF10_1)
        Me.PanelLeft.Controls.Add(Me.ButtonF05_1)
        Me.PanelLeft.Controls.Add(Me.ButtonF01_1)
        Me.PanelLeft.Location = New System.Drawing.Point(11, 269)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(239, 130)
        Me.PanelLeft.TabIndex = 31
        '
        'TextBoxLAP1
        '
        Me.TextBoxLAP1.Location = New System.Drawing.Point(106, 102)
        Me.TextBoxLAP1.Name = "TextBoxLAP1"
        Me.TextBoxLAP1.ReadOnly = True
        Me.TextBoxLAP1.Size = New System.Drawing.Size(21, 19)
        Me.TextBoxLAP1.TabIndex = 48
        Me.TextBoxLAP1.TabStop = False
        Me.TextBoxLAP1.Text = "0"
        Me.TextBoxLAP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonLapPrev1
        '
        Me.ButtonLapPrev1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLapPrev1.Location = New System.Drawing.Point(55, 102)
        Me.ButtonLapPrev1.Name = "ButtonLapPrev1"
        Me.ButtonLapPrev1.Size = New System.Drawing.Size(45, 23)
        Me.ButtonLapPrev1.TabIndex = 47
        Me.ButtonLapPrev1.TabStop = False
        Me.ButtonLapPrev1.Text = "Lap -"
        Me.ButtonLapPrev1.UseVisualStyleBackColor = True
        '
        'ButtonLapNext1
        '
        Me.ButtonLapNext1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLapNext1.Location = New System.Drawing.Point(133, 102)
        Me.ButtonLapNext1.Name = "ButtonLapNext1"
        Me.ButtonLapNext1.Size = New System.Drawing.Size(48, 23)
        Me.ButtonLapNext1.TabIndex = 46
        Me.ButtonLapNext1.TabStop = False
        Me.ButtonLapNext1.Text = "Lap +"
        Me.ButtonLapNext1.UseVisualStyleBackColor = True
        '
        'ButtonOpenFile1
        '
        Me.ButtonOpenFile1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpenFile1.Location = New System.Drawing.Point(210, 0)
        Me.ButtonOpenFile1.Name = "ButtonOpenFile1"
        Me.ButtonOpenFile1.Size = New System.Drawing.Size(23, 23)
        Me.ButtonOpenFile1.TabIndex = 43
        Me.ButtonOpenFile1.TabStop = False
        Me.ButtonOpenFile1.Text = "..."
        Me.ButtonOpenFile1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(115, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 12)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Lap Time (sec)"
        '
        'TextBoxLapTime1
        '
        Me.TextBoxLapTime1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxLapTime1.Location = New System.Drawing.Point(117, 78)
        Me.TextBoxLapTime1.Name = "TextBoxLapTime1"
        Me.TextBoxLapTime1.Size = New System.Drawing.Size(41, 19)
        Me.TextBoxLapTime1.TabIndex = 41
        Me.TextBoxLapTime1.TabStop = False
        Me.TextBoxLapTime1.Text = "60"
        Me.TextBoxLapTime1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonSetStartPos1
        '
        Me.ButtonSetStartPos1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSetStartPos1.Location = New System.Drawing.Point(51, 74)
        Me.ButtonSetStartPos1.Name = "ButtonSetStartPos1"
        Me.ButtonSetStartPos1.Size = New System.Drawing.Size(49, 23)
        Me.ButtonSetStartPos1.TabIndex = 32
        Me.ButtonSetStartPos1.TabStop = False
        Me.ButtonSetStartPos1.Text = "<- Set"
        Me.ButtonSetStartPos1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 12)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Start Point (sec)"
        '
        'TextBoxStartPos1
        '
        Me.TextBoxStartPos1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxStartPos1.Location = New System.Drawing.Point(4, 76)
        Me.TextBoxStartPos1.Name = "TextBoxStartPos1"
        Me.TextBoxStartPos1.Size = New System.Drawing.Size(41, 19)
        Me.TextBoxStartPos1.TabIndex = 39
        Me.TextBoxStartPos1.TabStop = False
        Me.TextBoxStartPos1.Text = "0"
        Me.TextBoxStartPos1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxFileName1
        '
        Me.TextBoxFileName1.AllowDrop = True
        Me.TextBoxFileName1.Location = New System.Drawing.Point(4, 4)
        Me.TextBoxFileName1.Name = "TextBoxFileName1"
        Me.TextBoxFileName1.ReadOnly = True
        Me.TextBoxFileName1.Size = New System.Drawing.Size(196, 19)
        Me.TextBoxFileName1.TabIndex = 37
        Me.TextBoxFileName1.TabStop = False
        '
        'ButtonR10_1
        '
        Me.ButtonR10_1.Location = New System.Drawing.Point(2, 30)
        Me.ButtonR10_1.Name = "ButtonR10_1"
        Me.ButtonR10_1.Size = New System.Drawing.Size(37, 23)
        Me.ButtonR10_1.TabIndex = 36
        Me.ButtonR10_1.TabStop = False
        Me.ButtonR10_1.Text = "-1 sec"
        Me.ButtonR10_1.UseVisualStyleBackColor = True
        '
        'ButtonR05_1
        '
        Me.ButtonR05_1.Location = New System.Drawing.Point(38, 30)
        Me.ButtonR05_1.Name = "ButtonR05_1"
        Me.ButtonR05_1.Size = New System.Drawing.Size(37, 23)
        Me.ButtonR05_1.TabIndex = 35
        Me.ButtonR05_1.TabStop = False
        Me.ButtonR05_1.Text = "-0.5 sec"
        Me.ButtonR05_1.UseVisualStyleBackColor = True
        '
        'ButtonR01_1
        '
        Me.ButtonR01_1.Location = New System.Drawing.Point(75, 30)
        Me.ButtonR01_1.Name = "ButtonR01_1"
        Me.ButtonR01_1.Size = New System.Drawing.Size(37, 23)
        Me.ButtonR01_1.TabIndex = 34
        Me.ButtonR01_1.TabStop = False
        Me.ButtonR01_1.Text = "-0.1 sec"
        Me.ButtonR01_1.UseVisualStyleBackColor = True
        '
        'ButtonF10_1
        '
        Me.ButtonF10_1.Location = New System.Drawing.Point(198, 30)
        Me.ButtonF10_1.Name = "ButtonF10_1"
        Me.ButtonF10_1.Size = New System.Drawing.Size(37, 23)
        Me.ButtonF10_1.TabIndex = 33
        Me.ButtonF10_1.TabStop = False
        Me.ButtonF10_1.Text = "+1 sec"
        Me.ButtonF10_1.UseVisualStyleBackColor = True
        '
        'ButtonF05_1
        '
        Me.ButtonF05_1.Location = New System.Drawing.Point(161, 30)
        Me.ButtonF05_1.Name = "ButtonF05_1"
        Me.ButtonF05_1.Size = New System.Drawing.Size(37, 23)
        Me.ButtonF05_1.TabIndex = 32
        Me.ButtonF05_1.TabStop = False
        Me.ButtonF05_1.Text = "+0.5 sec"
        Me.ButtonF05_1.UseVisualStyleBackColor = True
        '
        'ButtonF01_1
        '
        Me.ButtonF01_1.Location = New System.Drawing.Point(124, 30)
        Me.ButtonF01_1.Name = "ButtonF01_1"
        Me.ButtonF01_1.Size = New System.Drawing.Size(37, 23)
        Me.ButtonF01_1.TabIndex = 31
        Me.ButtonF01_1.TabStop = False
        Me.ButtonF01_1.Text = "+0.1 sec"
        Me.ButtonF01_1.UseVisualStyleBackColor = True
        '
        'PanelRight
        '
        Me.PanelRight.AllowDrop = True
        Me.PanelRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRight.Controls.Add(Me.TextBoxLAP2)
        Me.PanelRight.Controls.Add(Me.ButtonLapPrev2)
        Me.PanelRight.Controls.Add(Me.ButtonLapNext2)
        Me.PanelRight.Controls.Add(Me.ButtonOpenFile2)
        Me.PanelRight.Controls.Add(Me.Label4)
        Me.PanelRight.Controls.Add(Me.TextBoxLapTime2)
        Me.PanelRight.Controls.Add(Me.ButtonSetStartPos2)
        Me.PanelRight.Controls.Add(Me.Label5)
        Me.PanelRight.Controls.Add(Me.TextBoxStartPos2)
        Me.PanelRight.Controls.Add(Me.TextBoxFileName2)
        Me.PanelRight.Controls.Add(Me.ButtonR10_2)
        Me.PanelRight.Controls.Add(Me.ButtonR05_2)
        Me.PanelRight.Controls.Add(Me.ButtonR01_2)
        Me.PanelRight.Controls.Add(Me.ButtonF10_2)
        Me.PanelRight.Controls.Add(Me.ButtonF05_2)
        Me.PanelRight.Controls.Add(Me.ButtonF01_2)
        Me.PanelRight.Location = New System.Drawing.Point(413, 270)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(239, 130)
        Me.PanelRight.TabIndex = 43
        '
        'TextBoxLAP2
        '
        Me.TextBoxLAP2.Location = New System.Drawing.Point(107, 103)
        Me.TextBoxLAP2.Name = "TextBoxLAP2"
        Me.TextBoxLAP2.ReadOnly = True
        Me.TextBoxLAP2.Size = New System.Drawing.Size(21, 19)
        Me.TextBoxLAP2.TabIndex = 49
        Me.TextBoxLAP2.TabStop = False
        Me.TextBoxLAP2.Text = "0"
        Me.TextBoxLAP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonLapPrev2
        '
        Me.ButtonLapPrev2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLapPrev2.Location = New System.Drawing.Point(56, 102)
        Me.ButtonLapPrev2.Name = "ButtonLapPrev2"
        Me.ButtonLapPrev2.Size = New System.Drawing.Size(45, 23)
        Me.ButtonLapPrev2.TabIndex = 47
        Me.ButtonLapPrev2.TabStop = False
        Me.ButtonLapPrev2.Text = "Lap -"
        Me.ButtonLapPrev2.UseVisualStyleBackColor = True
        '
        'ButtonLapNext2
        '
        Me.ButtonLapNext2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLapNext2.Location = New System.Drawing.Point(134, 102)
        Me.ButtonLapNext2.Name = "ButtonLapNext2"
        Me.ButtonLapNext2.Size = New System.Drawing.Size(48, 23)
        Me.ButtonLapNext2.TabIndex = 46
        Me.ButtonLapNext2.TabStop = False
        Me.ButtonLapNext2.Text = "Lap +"
        Me.ButtonLapNext2.UseVisualStyleBackColor = True
        '
        'ButtonOpenFile2
        '
        Me.ButtonOpenFile2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpenFile2.Location = New System.Drawing.Point(212, 0)
        Me.ButtonOpenFile2.Name = "ButtonOpenFile2"
        Me.ButtonOpenFile2.Size = New System.Drawing.Size(23, 23)
        Me.ButtonOpenFile2.TabIndex = 44
        Me.ButtonOpenFile2.TabStop = False
        Me.ButtonOpenFile2.Text = "..."
        Me.ButtonOpenFile2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(115, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 12)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Lap Time (sec)"
        '
        'TextBoxLapTime2
        '
        Me.TextBoxLapTime2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxLapTime2.Location = New System.Drawing.Point(117, 76)
        Me.TextBoxLapTime2.Name = "TextBoxLapTime2"
        Me.TextBoxLapTime2.Size = New System.Drawing.Size(41, 19)
        Me.TextBoxLapTime2.TabIndex = 41
        Me.TextBoxLapTime2.TabStop = False
        Me.TextBoxLapTime2.Text = "60"
        Me.TextBoxLapTime2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonSetStartPos2
        '
        Me.ButtonSetStartPos2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSetStartPos2.Location = New System.Drawing.Point(51, 74)
        Me.ButtonSetStartPos2.Name = "ButtonSetStartPos2"
        Me.ButtonSetStartPos2.Size = New System.Drawing.Size(50, 23)
        Me.ButtonSetStartPos2.TabIndex = 32
        Me.ButtonSetStartPos2.TabStop = False
        Me.ButtonSetStartPos2.Text = "<- Set"
        Me.ButtonSetStartPos2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 12)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Start Point (sec)"
        '
        'TextBoxStartPos2
        '
        Me.TextBoxStartPos2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxStartPos2.Location = New System.Drawing.Point(4, 76)
        Me.TextBoxStartPos2.Name = "TextBoxStartPos2"
        Me.TextBoxStartPos2.Size = New System.Drawing.Size(41, 19)
        Me.TextBoxStartPos2.TabIndex = 39
        Me.TextBoxStartPos2.TabStop = False
        Me.TextBoxStartPos2.Text = "0"
        Me.TextBoxStartPos2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxFileName2
        '
        Me.TextBoxFileName2.AllowDrop = True
        Me.TextBoxFileName2.Location = New System.Drawing.Point(4, 4)
        Me.TextBoxFileName2.Name = "TextBoxFileName2"
        Me.TextBoxFileName2.ReadOnly = True
        Me.TextBoxFileName2.Size = New System.Drawing.Size(194, 19)
        Me.TextBoxFileName2.TabIndex = 37
        Me.TextBoxFileName2.TabStop = False
        '
        'ButtonR10_2
        '
        Me.ButtonR10_2.Location = New System.Drawing.Point(2, 30)
        Me.ButtonR10_2.Name = "ButtonR10_2"
        Me.ButtonR10_2.Size = New System.Drawing.Size(37, 23)
        Me.ButtonR10_2.TabIndex = 36
        Me.ButtonR10_2.TabStop = False
        Me.ButtonR10_2.Text = "-1 sec"
        Me.ButtonR10_2.UseVisualStyleBackColor = True
        '
        'ButtonR05_2
        '
        Me.ButtonR05_2.Location = New System.Drawing.Point(38, 30)
        Me.ButtonR05_2.Name = "ButtonR05_2"
        Me.ButtonR05_2.Size = New System.Drawing.Size(37, 23)
        Me.ButtonR05_2.TabIndex = 35
        Me.ButtonR05_2.TabStop = False
        Me.ButtonR05_2.Text = "-0.5 sec"
        Me.ButtonR05_2.UseVisualStyleBackColor = True
        '
        'ButtonR01_2
        '
        Me.ButtonR01_2.Location = New System.Drawing.Point(75, 30)
        Me.ButtonR01_2.Name = "ButtonR01_2"
        Me.ButtonR01_2.Size = New System.Drawing.Size(37, 23)
        Me.ButtonR01_2.TabIndex = 34
        Me.ButtonR01_2.TabStop = False
        Me.ButtonR01_2.Text = "-0.1 sec"
        Me.ButtonR01_2.UseVisualStyleBackColor = True
        '
        'ButtonF10_2
        '
        Me.ButtonF10_2.Location = New System.Drawing.Point(198, 30)
        Me.ButtonF10_2.Name = "ButtonF10_2"
        Me.ButtonF10_2.Size = New System.Drawing.Size(37, 23)
        Me.ButtonF10_2.TabIndex = 33
        Me.ButtonF10_2.TabStop = False
        Me.ButtonF10_2.Text = "+1 sec"
        Me.ButtonF10_2.UseVisualStyleBackColor = True
        '
        'ButtonF05_2
        '
        Me.ButtonF05_2.Location = New System.Drawing.Point(161, 30)
        Me.ButtonF05_2.Name = "ButtonF05_2"
        Me.ButtonF05_2.Size = New System.Drawing.Size(37, 23)
        Me.ButtonF05_2.TabIndex = 32
        Me.ButtonF05_2.TabStop = False
        Me.ButtonF05_2.Text = "+0.5 sec"
        Me.ButtonF05_2.UseVisualStyleBackColor = True
        '
        'ButtonF01_2
        '
        Me.ButtonF01_2.Location = New System.Drawing.Point(124, 30)
        Me.ButtonF01_2.Name = "ButtonF01_2"
        Me.ButtonF01_2.Size = New System.Drawing.Size(37, 23)
        Me.ButtonF01_2.TabIndex = 31
        Me.ButtonF01_2.TabStop = False
        Me.ButtonF01_2.Text = "+0.1 sec"
        Me.ButtonF01_2.UseVisualStyleBackColor = True
        '
        'ButtonLapPrev
        '
        Me.ButtonLapPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLapPrev.Location = New System.Drawing.Point(25, 102)
        Me.ButtonLapPrev.Name = "ButtonLapPrev"
        Me.ButtonLapPrev.Size = New System.Drawing.Size(45, 23)
        Me.ButtonLapPrev.TabIndex = 45
        Me.ButtonLapPrev.TabStop = False
        Me.ButtonLapPrev.Text = "Lap -"
        Me.ButtonLapPrev.UseVisualStyleBackColor = True
        '
        'ButtonLapNext
        '
        Me.ButtonLapNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLapNext.Location = New System.Drawing.Point(71, 102)
        Me.ButtonLapNext.Name = "ButtonLapNext"
        Me.ButtonLapNext.Size = New System.Drawing.Size(48, 23)
        Me.ButtonLapNext.TabIndex = 44
        Me.ButtonLapNext.TabStop = False
        Me.ButtonLapNext.Text = "Lap +"
        Me.ButtonLapNext.UseVisualStyleBackColor = True
        '
        'PictureBoxBunnerMain
        '
        Me.PictureBoxBunnerMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxBunnerMain.Image = CType(resources.GetObject("PictureBoxBunnerMain.Image"), System.Drawing.Image)
        Me.PictureBoxBunnerMain.Location = New System.Drawing.Point(0, 408)
        Me.PictureBoxBunnerMain.Name = "PictureBoxBunnerMain"
        Me.PictureBoxBunnerMain.Size = New System.Drawing.Size(209, 52)
        Me.PictureBoxBunnerMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxBunnerMain.TabIndex = 46
        Me.PictureBoxBunnerMain.TabStop = False
        '
        'PanelCenter
        '
        Me.PanelCenter.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PanelCenter.Controls.Add(Me.ButtonSlowFwd2)
        Me.PanelCenter.Controls.Add(Me.ButtonR50)
        Me.PanelCenter.Controls.Add(Me.ButtonR30)
        Me.PanelCenter.Controls.Add(Me.ButtonSlowFwd02)
        Me.PanelCenter.Controls.Add(Me.ButtonPlay)
        Me.PanelCenter.Controls.Add(Me.ButtonSlowFwd05)
        Me.PanelCenter.Controls.Add(Me.ButtonLapPrev)
        Me.PanelCenter.Controls.Add(Me.ButtonLapNext)
        Me.PanelCenter.Location = New System.Drawing.Point(259, 270)
        Me.PanelCenter.Name = "PanelCenter"
        Me.PanelCenter.Size = New System.Drawing.Size(144, 130)
        Me.PanelCenter.TabIndex = 48
        '
        'ButtonSlowFwd2
        '
        Me.ButtonSlowFwd2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSlowFwd2.Location = New System.Drawing.Point(97, 7)
        Me.ButtonSlowFwd2.Name = "ButtonSlowFwd2"
        Me.ButtonSlowFwd2.Size = New System.Drawing.Size(45, 23)
        Me.ButtonSlowFwd2.TabIndex = 49
        Me.ButtonSlowFwd2.TabStop = False
        Me.ButtonSlowFwd2.Text = "200%"
        Me.ButtonSlowFwd2.UseVisualStyleBackColor = True
        '
        'ButtonR50
        '
        Me.ButtonR50.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonR50.Location = New System.Drawing.Point(25, 78)
        Me.ButtonR50.Name = "ButtonR50"
        Me.ButtonR50.Size = New System.Drawing.Size(45, 23)
        Me.ButtonR50.TabIndex = 47
        Me.ButtonR50.TabStop = False
        Me.ButtonR50.Text = "-5"
        Me.ButtonR50.UseVisualStyleBackColor = True
        '
        'ButtonR30
        '
        Me.ButtonR30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonR30.Location = New System.Drawing.Point(71, 78)
        Me.ButtonR30.Name = "ButtonR30"
        Me.ButtonR30.Size = New System.Drawing.Size(48, 23)
        Me.ButtonR30.TabIndex = 46
        Me.ButtonR30.TabStop = False
        Me.ButtonR30.Text = "-3"
        Me.ButtonR30.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TimerLap
        '
        Me.TimerLap.Enabled = True
        Me.TimerLap.Interval = 500
        '
        'PictureBoxBunnerFill
        '
        Me.PictureBoxBunnerFill.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxBunnerFill.BackColor = System.Drawing.Color.White
        Me.PictureBoxBunnerFill.Location = New System.Drawing.Point(293, 408)
        Me.PictureBoxBunnerFill.Name = "PictureBoxBunnerFill"
        Me.PictureBoxBunnerFill.Size = New System.Drawing.Size(316, 52)
        Me.PictureBoxBunnerFill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxBunnerFill.TabIndex = 49
        Me.PictureBoxBunnerFill.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 462)
        Me.Controls.Add(Me.PictureBoxBunnerFill)
        Me.Controls.Add(Me.PictureBoxBunnerMain)
        Me.Controls.Add(Me.PanelCenter)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.AxWindowsMediaPlayer2)
        Me.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(678, 500)
        Me.Name = "Form1"
        Me.Text = "One Day Smile Player"
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxWindowsMediaPlayer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelLeft.PerformLayout()
        Me.PanelRight.ResumeLayout(False)
        Me.PanelRight.PerformLayout()
        CType(Me.PictureBoxBunnerMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCenter.ResumeLayout(False)
        CType(Me.PictureBoxBunnerFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents AxWindowsMediaPlayer2 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents ButtonPlay As System.Windows.Forms.Button
    Friend WithEvents ButtonSlowFwd05 As System.Windows.Forms.Button
    Friend WithEvents ButtonSlowFwd02 As System.Windows.Forms.Button
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLapTime1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetStartPos1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStartPos1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFileName1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonR10_1 As System.Windows.Forms.Button
    Friend WithEvents ButtonR05_1 As System.Windows.Forms.Button
    Friend WithEvents ButtonR01_1 As System.Windows.Forms.Button
    Friend WithEvents ButtonF10_1 As System.Windows.Forms.Button
    Friend WithEvents ButtonF05_1 As System.Windows.Forms.Button
    Friend WithEvents ButtonF01_1 As System.Windows.Forms.Button
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLapTime2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetStartPos2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStartPos2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFileName2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonR10_2 As System.Windows.Forms.Button
    Friend WithEvents ButtonR05_2 As System.Windows.Forms.Button
    Friend WithEvents ButtonR01_2 As System.Windows.Forms.Button
    Friend WithEvents ButtonF10_2 As System.Windows.Forms.Button
    Friend WithEvents ButtonF05_2 As System.Windows.Forms.Button
    Friend WithEvents ButtonF01_2 As System.Windows.Forms.Button
    Friend WithEvents ButtonLapPrev As System.Windows.Forms.Button
    Friend WithEvents ButtonLapNext As System.Windows.Forms.Button
    Friend WithEvents PictureBoxBunnerMain As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonOpenFile1 As System.Windows.Forms.Button
    Friend WithEvents ButtonOpenFile2 As System.Windows.Forms.Button
    Friend WithEvents PanelCenter As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBoxLAP1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonLapPrev1 As System.Windows.Forms.Button
    Friend WithEvents ButtonLapNext1 As System.Windows.Forms.Button
    Friend WithEvents TextBoxLAP2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonLapPrev2 As System.Windows.Forms.Button
    Friend WithEvents ButtonLapNext2 As System.Windows.Forms.Button
    Friend WithEvents TimerLap As System.Windows.Forms.Timer
    Friend WithEvents ButtonR50 As System.Windows.Forms.Button
    Friend WithEvents ButtonR30 As System.Windows.Forms.Button
    Friend WithEvents PictureBoxBunnerFill As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSlowFwd2 As System.Windows.Forms.Button

End Class
