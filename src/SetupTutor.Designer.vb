<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupTutor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents chkPlayMusic As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SetupTutor))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnDone = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.chkPlayMusic = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstVoices = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.trkVoiceStartSpeed = New System.Windows.Forms.TrackBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.TrackBar2 = New System.Windows.Forms.TrackBar
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TrackBar3 = New System.Windows.Forms.TrackBar
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TrackBar4 = New System.Windows.Forms.TrackBar
        Me.Button2 = New System.Windows.Forms.Button
        Me.chkNoDX = New System.Windows.Forms.CheckBox
        Me.chkNoSpeech = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.opPoorQuality = New System.Windows.Forms.RadioButton
        Me.opGoodQuality = New System.Windows.Forms.RadioButton
        Me.opExcellentQuality = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.numRounds = New System.Windows.Forms.NumericUpDown
        Me.lblRounds = New System.Windows.Forms.Label
        Me.chkInfiniteRounds = New System.Windows.Forms.CheckBox
        Me.chkShowTest = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.picBackgroundColor = New System.Windows.Forms.PictureBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.picShadowColor = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.chkDrawImages = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.lblTutorRefFontColor = New System.Windows.Forms.Label
        Me.gp1 = New System.Windows.Forms.GroupBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.lblTutorScriptureFontColor = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.lblVerseMarkerColor = New System.Windows.Forms.Label
        Me.gp2 = New System.Windows.Forms.GroupBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.lblHighlightedVerseColor = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.lblVerseListWindowColor = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.txtImgDir = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        CType(Me.trkVoiceStartSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.numRounds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gp1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gp2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(296, 240)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 32)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "Cancel"
        '
        'btnApply
        '
        Me.btnApply.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApply.Location = New System.Drawing.Point(72, 240)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(56, 32)
        Me.btnApply.TabIndex = 19
        Me.btnApply.Text = "Apply"
        '
        'btnDone
        '
        Me.btnDone.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDone.Location = New System.Drawing.Point(8, 240)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(56, 32)
        Me.btnDone.TabIndex = 18
        Me.btnDone.Text = "Done"
        '
        'chkPlayMusic
        '
        Me.chkPlayMusic.Checked = True
        Me.chkPlayMusic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayMusic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPlayMusic.Location = New System.Drawing.Point(16, 88)
        Me.chkPlayMusic.Name = "chkPlayMusic"
        Me.chkPlayMusic.Size = New System.Drawing.Size(152, 16)
        Me.chkPlayMusic.TabIndex = 16
        Me.chkPlayMusic.Text = "Play Music"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Voice:"
        '
        'lstVoices
        '
        Me.lstVoices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstVoices.ItemHeight = 13
        Me.lstVoices.Location = New System.Drawing.Point(16, 32)
        Me.lstVoices.Name = "lstVoices"
        Me.lstVoices.Size = New System.Drawing.Size(136, 21)
        Me.lstVoices.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(16, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Speech Rate:"
        '
        'trkVoiceStartSpeed
        '
        Me.trkVoiceStartSpeed.Location = New System.Drawing.Point(16, 128)
        Me.trkVoiceStartSpeed.Maximum = 6
        Me.trkVoiceStartSpeed.Minimum = -10
        Me.trkVoiceStartSpeed.Name = "trkVoiceStartSpeed"
        Me.trkVoiceStartSpeed.Size = New System.Drawing.Size(160, 42)
        Me.trkVoiceStartSpeed.TabIndex = 5
        Me.trkVoiceStartSpeed.Value = -5
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Quality:"
        '
        'TrackBar2
        '
        Me.TrackBar2.LargeChange = 1
        Me.TrackBar2.Location = New System.Drawing.Point(16, 120)
        Me.TrackBar2.Maximum = 3
        Me.TrackBar2.Minimum = 1
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(112, 42)
        Me.TrackBar2.TabIndex = 7
        Me.TrackBar2.Value = 1
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(16, 40)
        Me.TrackBar1.Maximum = 5
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(112, 42)
        Me.TrackBar1.TabIndex = 13
        Me.TrackBar1.Value = 1
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(16, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 24)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Words per segment:"
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(16, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 32)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Seconds to wait:"
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(208, 144)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 32)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Normal"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(136, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 32)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Easy"
        '
        'TrackBar3
        '
        Me.TrackBar3.Location = New System.Drawing.Point(136, 104)
        Me.TrackBar3.Maximum = 3
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(120, 42)
        Me.TrackBar3.TabIndex = 9
        Me.TrackBar3.Value = 3
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(136, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 16)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Quiz difficulty:"
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(16, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Music Volume:"
        '
        'TrackBar4
        '
        Me.TrackBar4.LargeChange = 100
        Me.TrackBar4.Location = New System.Drawing.Point(16, 32)
        Me.TrackBar4.Maximum = 5000
        Me.TrackBar4.Minimum = -5000
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(168, 42)
        Me.TrackBar4.SmallChange = 100
        Me.TrackBar4.TabIndex = 15
        Me.TrackBar4.TickFrequency = 1000
        '
        'Button2
        '
        Me.Button2.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(136, 240)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 32)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "Reset Options"
        '
        'chkNoDX
        '
        Me.chkNoDX.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkNoDX.Location = New System.Drawing.Point(16, 48)
        Me.chkNoDX.Name = "chkNoDX"
        Me.chkNoDX.Size = New System.Drawing.Size(152, 24)
        Me.chkNoDX.TabIndex = 1
        Me.chkNoDX.Text = "Disable DirectX"
        '
        'chkNoSpeech
        '
        Me.chkNoSpeech.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkNoSpeech.Location = New System.Drawing.Point(16, 16)
        Me.chkNoSpeech.Name = "chkNoSpeech"
        Me.chkNoSpeech.Size = New System.Drawing.Size(184, 24)
        Me.chkNoSpeech.TabIndex = 0
        Me.chkNoSpeech.Text = "Disable Speech Engine"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Location = New System.Drawing.Point(5, 8)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(376, 224)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.TabIndex = 25
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.opPoorQuality)
        Me.TabPage1.Controls.Add(Me.opGoodQuality)
        Me.TabPage1.Controls.Add(Me.opExcellentQuality)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lstVoices)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.trkVoiceStartSpeed)
        Me.TabPage1.Location = New System.Drawing.Point(4, 40)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(368, 180)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Speech"
        '
        'opPoorQuality
        '
        Me.opPoorQuality.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.opPoorQuality.Location = New System.Drawing.Point(16, 80)
        Me.opPoorQuality.Name = "opPoorQuality"
        Me.opPoorQuality.Size = New System.Drawing.Size(56, 24)
        Me.opPoorQuality.TabIndex = 9
        Me.opPoorQuality.Text = "Poor"
        '
        'opGoodQuality
        '
        Me.opGoodQuality.Checked = True
        Me.opGoodQuality.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.opGoodQuality.Location = New System.Drawing.Point(72, 80)
        Me.opGoodQuality.Name = "opGoodQuality"
        Me.opGoodQuality.Size = New System.Drawing.Size(64, 24)
        Me.opGoodQuality.TabIndex = 8
        Me.opGoodQuality.TabStop = True
        Me.opGoodQuality.Text = "Good"
        '
        'opExcellentQuality
        '
        Me.opExcellentQuality.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.opExcellentQuality.Location = New System.Drawing.Point(136, 80)
        Me.opExcellentQuality.Name = "opExcellentQuality"
        Me.opExcellentQuality.Size = New System.Drawing.Size(80, 24)
        Me.opExcellentQuality.TabIndex = 7
        Me.opExcellentQuality.Text = "Excellent"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(160, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 24)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Test"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel1.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel1.Location = New System.Drawing.Point(224, 152)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(136, 16)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Install SAPI 5.1"
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(224, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 136)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "If no voices are present, your computer doesn't support SAPI 5.1, or it is not in" & _
            "stalled. To disable it, go to Troubleshooting and select Disable Speech Engine."
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.Label12)
        Me.TabPage6.Controls.Add(Me.Label13)
        Me.TabPage6.Controls.Add(Me.numRounds)
        Me.TabPage6.Controls.Add(Me.lblRounds)
        Me.TabPage6.Controls.Add(Me.chkInfiniteRounds)
        Me.TabPage6.Controls.Add(Me.TrackBar2)
        Me.TabPage6.Controls.Add(Me.TrackBar1)
        Me.TabPage6.Controls.Add(Me.Label10)
        Me.TabPage6.Controls.Add(Me.Label9)
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.TabPage6.Controls.Add(Me.TrackBar3)
        Me.TabPage6.Controls.Add(Me.chkShowTest)
        Me.TabPage6.Location = New System.Drawing.Point(4, 40)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(368, 180)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Tutor"
        '
        'numRounds
        '
        Me.numRounds.Location = New System.Drawing.Point(192, 16)
        Me.numRounds.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numRounds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRounds.Name = "numRounds"
        Me.numRounds.Size = New System.Drawing.Size(48, 20)
        Me.numRounds.TabIndex = 16
        Me.numRounds.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblRounds
        '
        Me.lblRounds.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRounds.Location = New System.Drawing.Point(136, 16)
        Me.lblRounds.Name = "lblRounds"
        Me.lblRounds.Size = New System.Drawing.Size(56, 23)
        Me.lblRounds.TabIndex = 15
        Me.lblRounds.Text = "Rounds:"
        '
        'chkInfiniteRounds
        '
        Me.chkInfiniteRounds.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkInfiniteRounds.Location = New System.Drawing.Point(136, 48)
        Me.chkInfiniteRounds.Name = "chkInfiniteRounds"
        Me.chkInfiniteRounds.Size = New System.Drawing.Size(224, 24)
        Me.chkInfiniteRounds.TabIndex = 14
        Me.chkInfiniteRounds.Text = "Infinite Rounds"
        '
        'chkShowTest
        '
        Me.chkShowTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowTest.Location = New System.Drawing.Point(264, 96)
        Me.chkShowTest.Name = "chkShowTest"
        Me.chkShowTest.Size = New System.Drawing.Size(96, 48)
        Me.chkShowTest.TabIndex = 14
        Me.chkShowTest.Text = "Show quiz during the tutor"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.TextBox1)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.chkPlayMusic)
        Me.TabPage2.Controls.Add(Me.TrackBar4)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 40)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(368, 180)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Music"
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(96, 120)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(72, 32)
        Me.Button5.TabIndex = 22
        Me.Button5.Text = "Stop"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(272, 136)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 23)
        Me.Button4.TabIndex = 21
        Me.Button4.Text = "Change..."
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(200, 104)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(152, 20)
        Me.TextBox1.TabIndex = 20
        Me.TextBox1.Text = "\Ambient Music\"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(200, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 23)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Music Folder:"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(16, 120)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 32)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "Test"
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(200, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 64)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "You can disable music by disabling DirectX on the troubleshooting tab."
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.picBackgroundColor)
        Me.TabPage11.Controls.Add(Me.Label20)
        Me.TabPage11.Controls.Add(Me.picShadowColor)
        Me.TabPage11.Controls.Add(Me.Label15)
        Me.TabPage11.Controls.Add(Me.chkDrawImages)
        Me.TabPage11.Controls.Add(Me.GroupBox5)
        Me.TabPage11.Controls.Add(Me.gp1)
        Me.TabPage11.Location = New System.Drawing.Point(4, 40)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(368, 180)
        Me.TabPage11.TabIndex = 11
        Me.TabPage11.Text = "Tutor Graphics/Fonts"
        '
        'picBackgroundColor
        '
        Me.picBackgroundColor.BackColor = System.Drawing.Color.White
        Me.picBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBackgroundColor.Location = New System.Drawing.Point(328, 56)
        Me.picBackgroundColor.Name = "picBackgroundColor"
        Me.picBackgroundColor.Size = New System.Drawing.Size(24, 24)
        Me.picBackgroundColor.TabIndex = 23
        Me.picBackgroundColor.TabStop = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(216, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 48)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "Background Color:"
        '
        'picShadowColor
        '
        Me.picShadowColor.BackColor = System.Drawing.Color.Black
        Me.picShadowColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picShadowColor.Location = New System.Drawing.Point(328, 16)
        Me.picShadowColor.Name = "picShadowColor"
        Me.picShadowColor.Size = New System.Drawing.Size(24, 24)
        Me.picShadowColor.TabIndex = 21
        Me.picShadowColor.TabStop = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(216, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 40)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Shadow Color:"
        '
        'chkDrawImages
        '
        Me.chkDrawImages.Checked = True
        Me.chkDrawImages.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDrawImages.Location = New System.Drawing.Point(224, 104)
        Me.chkDrawImages.Name = "chkDrawImages"
        Me.chkDrawImages.Size = New System.Drawing.Size(128, 72)
        Me.chkDrawImages.TabIndex = 19
        Me.chkDrawImages.Text = "Draw backround pictures in tutor"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PictureBox13)
        Me.GroupBox5.Controls.Add(Me.PictureBox14)
        Me.GroupBox5.Controls.Add(Me.lblTutorRefFontColor)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(200, 72)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Reference Font"
        '
        'PictureBox13
        '
        Me.PictureBox13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(168, 24)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(25, 24)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 3
        Me.PictureBox13.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.White
        Me.PictureBox14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox14.Location = New System.Drawing.Point(136, 24)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox14.TabIndex = 2
        Me.PictureBox14.TabStop = False
        '
        'lblTutorRefFontColor
        '
        Me.lblTutorRefFontColor.BackColor = System.Drawing.Color.Black
        Me.lblTutorRefFontColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTutorRefFontColor.ForeColor = System.Drawing.Color.White
        Me.lblTutorRefFontColor.Location = New System.Drawing.Point(8, 24)
        Me.lblTutorRefFontColor.Name = "lblTutorRefFontColor"
        Me.lblTutorRefFontColor.Size = New System.Drawing.Size(120, 40)
        Me.lblTutorRefFontColor.TabIndex = 0
        Me.lblTutorRefFontColor.Text = "Abc"
        Me.lblTutorRefFontColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gp1
        '
        Me.gp1.Controls.Add(Me.PictureBox16)
        Me.gp1.Controls.Add(Me.PictureBox17)
        Me.gp1.Controls.Add(Me.lblTutorScriptureFontColor)
        Me.gp1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gp1.Location = New System.Drawing.Point(8, 88)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(200, 72)
        Me.gp1.TabIndex = 18
        Me.gp1.TabStop = False
        Me.gp1.Text = "Context Font"
        '
        'PictureBox16
        '
        Me.PictureBox16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(168, 24)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(25, 24)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 3
        Me.PictureBox16.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox17.Location = New System.Drawing.Point(136, 24)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox17.TabIndex = 2
        Me.PictureBox17.TabStop = False
        '
        'lblTutorScriptureFontColor
        '
        Me.lblTutorScriptureFontColor.BackColor = System.Drawing.Color.Black
        Me.lblTutorScriptureFontColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTutorScriptureFontColor.ForeColor = System.Drawing.Color.White
        Me.lblTutorScriptureFontColor.Location = New System.Drawing.Point(8, 24)
        Me.lblTutorScriptureFontColor.Name = "lblTutorScriptureFontColor"
        Me.lblTutorScriptureFontColor.Size = New System.Drawing.Size(120, 40)
        Me.lblTutorScriptureFontColor.TabIndex = 0
        Me.lblTutorScriptureFontColor.Text = "Abc"
        Me.lblTutorScriptureFontColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.LinkLabel5)
        Me.TabPage4.Controls.Add(Me.LinkLabel3)
        Me.TabPage4.Controls.Add(Me.LinkLabel2)
        Me.TabPage4.Controls.Add(Me.chkNoSpeech)
        Me.TabPage4.Controls.Add(Me.chkNoDX)
        Me.TabPage4.Location = New System.Drawing.Point(4, 40)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(368, 180)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Troubleshooting"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button8.Location = New System.Drawing.Point(280, 136)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(72, 28)
        Me.Button8.TabIndex = 18
        Me.Button8.Text = "Help"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(16, 88)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(344, 48)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "For any questions or  for  technical support, you can email me by clicking on the " & _
            "link below."
        '
        'LinkLabel5
        '
        Me.LinkLabel5.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel5.Location = New System.Drawing.Point(16, 144)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(192, 32)
        Me.LinkLabel5.TabIndex = 8
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Technical Support"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel3.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel3.Location = New System.Drawing.Point(168, 48)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(136, 16)
        Me.LinkLabel3.TabIndex = 7
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Install DirectX"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel2.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel2.Location = New System.Drawing.Point(208, 24)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(136, 16)
        Me.LinkLabel2.TabIndex = 6
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Instal SAPI 5.1"
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Controls.Add(Me.gp2)
        Me.TabPage7.Controls.Add(Me.Label18)
        Me.TabPage7.Controls.Add(Me.GroupBox4)
        Me.TabPage7.Controls.Add(Me.GroupBox2)
        Me.TabPage7.Location = New System.Drawing.Point(4, 40)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(368, 180)
        Me.TabPage7.TabIndex = 7
        Me.TabPage7.Text = "Verse Lists/Fonts"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(352, 32)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "To change colors for the verse list, click on the color boxes."
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PictureBox10)
        Me.GroupBox4.Controls.Add(Me.PictureBox11)
        Me.GroupBox4.Controls.Add(Me.lblVerseMarkerColor)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(160, 56)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Verse marker"
        Me.GroupBox4.Visible = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(120, 24)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(25, 24)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 3
        Me.PictureBox10.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.DarkBlue
        Me.PictureBox11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox11.Location = New System.Drawing.Point(72, 24)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(40, 24)
        Me.PictureBox11.TabIndex = 2
        Me.PictureBox11.TabStop = False
        '
        'lblVerseMarkerColor
        '
        Me.lblVerseMarkerColor.BackColor = System.Drawing.Color.LightYellow
        Me.lblVerseMarkerColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVerseMarkerColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerseMarkerColor.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblVerseMarkerColor.Location = New System.Drawing.Point(8, 24)
        Me.lblVerseMarkerColor.Name = "lblVerseMarkerColor"
        Me.lblVerseMarkerColor.Size = New System.Drawing.Size(56, 24)
        Me.lblVerseMarkerColor.TabIndex = 0
        Me.lblVerseMarkerColor.Text = "Abc"
        Me.lblVerseMarkerColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gp2
        '
        Me.gp2.Controls.Add(Me.PictureBox7)
        Me.gp2.Controls.Add(Me.PictureBox8)
        Me.gp2.Controls.Add(Me.lblHighlightedVerseColor)
        Me.gp2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gp2.Location = New System.Drawing.Point(8, 40)
        Me.gp2.Name = "gp2"
        Me.gp2.Size = New System.Drawing.Size(160, 56)
        Me.gp2.TabIndex = 2
        Me.gp2.TabStop = False
        Me.gp2.Text = "Highlighted verse"
        '
        'PictureBox7
        '
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(120, 24)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(25, 24)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 3
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.SystemColors.ControlText
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox8.Location = New System.Drawing.Point(72, 24)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(40, 24)
        Me.PictureBox8.TabIndex = 2
        Me.PictureBox8.TabStop = False
        '
        'lblHighlightedVerseColor
        '
        Me.lblHighlightedVerseColor.BackColor = System.Drawing.Color.LightYellow
        Me.lblHighlightedVerseColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHighlightedVerseColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighlightedVerseColor.ForeColor = System.Drawing.Color.Black
        Me.lblHighlightedVerseColor.Location = New System.Drawing.Point(8, 24)
        Me.lblHighlightedVerseColor.Name = "lblHighlightedVerseColor"
        Me.lblHighlightedVerseColor.Size = New System.Drawing.Size(56, 24)
        Me.lblHighlightedVerseColor.TabIndex = 0
        Me.lblHighlightedVerseColor.Text = "Abc"
        Me.lblHighlightedVerseColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.PictureBox5)
        Me.GroupBox2.Controls.Add(Me.PictureBox6)
        Me.GroupBox2.Controls.Add(Me.lblVerseListWindowColor)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(176, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(184, 120)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bible/verse list window"
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(120, 88)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(25, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Black
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox5.Location = New System.Drawing.Point(64, 88)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 24)
        Me.PictureBox5.TabIndex = 2
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.LightYellow
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox6.Location = New System.Drawing.Point(8, 88)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(48, 24)
        Me.PictureBox6.TabIndex = 1
        Me.PictureBox6.TabStop = False
        '
        'lblVerseListWindowColor
        '
        Me.lblVerseListWindowColor.BackColor = System.Drawing.Color.LightYellow
        Me.lblVerseListWindowColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVerseListWindowColor.ForeColor = System.Drawing.Color.Black
        Me.lblVerseListWindowColor.Location = New System.Drawing.Point(8, 24)
        Me.lblVerseListWindowColor.Name = "lblVerseListWindowColor"
        Me.lblVerseListWindowColor.Size = New System.Drawing.Size(168, 56)
        Me.lblVerseListWindowColor.TabIndex = 0
        Me.lblVerseListWindowColor.Text = "Abc"
        Me.lblVerseListWindowColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.LinkLabel4)
        Me.TabPage9.Controls.Add(Me.txtImgDir)
        Me.TabPage9.Controls.Add(Me.Label14)
        Me.TabPage9.Controls.Add(Me.Button7)
        Me.TabPage9.Controls.Add(Me.TextBox2)
        Me.TabPage9.Controls.Add(Me.Label8)
        Me.TabPage9.Controls.Add(Me.Button6)
        Me.TabPage9.Location = New System.Drawing.Point(4, 40)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(368, 180)
        Me.TabPage9.TabIndex = 9
        Me.TabPage9.Text = "Directories"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel4.Location = New System.Drawing.Point(8, 136)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(264, 23)
        Me.LinkLabel4.TabIndex = 5
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Downlad More Bibles..."
        '
        'txtImgDir
        '
        Me.txtImgDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImgDir.Location = New System.Drawing.Point(8, 32)
        Me.txtImgDir.Name = "txtImgDir"
        Me.txtImgDir.Size = New System.Drawing.Size(344, 20)
        Me.txtImgDir.TabIndex = 2
        Me.txtImgDir.Text = "\Backdrops\"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(336, 23)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Images:"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(272, 64)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 23)
        Me.Button7.TabIndex = 0
        Me.Button7.Text = "Locate..."
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(8, 104)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(344, 20)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.Text = "KJV.xml"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(232, 24)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Bible:"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(280, 136)
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Locate..."
        '
        'SetupTutor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(386, 287)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.DockPadding.All = 10
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupTutor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        CType(Me.trkVoiceStartSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        CType(Me.numRounds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.gp1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.gp2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstVoices As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents trkVoiceStartSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkNoSpeech As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoDX As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkShowTest As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents chkInfiniteRounds As System.Windows.Forms.CheckBox
    Friend WithEvents lblRounds As System.Windows.Forms.Label
    Friend WithEvents numRounds As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents opExcellentQuality As System.Windows.Forms.RadioButton
    Friend WithEvents opGoodQuality As System.Windows.Forms.RadioButton
    Friend WithEvents opPoorQuality As System.Windows.Forms.RadioButton
    Friend WithEvents lblVerseMarkerColor As System.Windows.Forms.Label
    Friend WithEvents gp2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHighlightedVerseColor As System.Windows.Forms.Label
    Friend WithEvents lblVerseListWindowColor As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtImgDir As System.Windows.Forms.TextBox
    Friend WithEvents gp1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTutorScriptureFontColor As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTutorRefFontColor As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents picShadowColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents picBackgroundColor As System.Windows.Forms.PictureBox
    Friend WithEvents chkDrawImages As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button

End Class
