<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GrpSkills = New System.Windows.Forms.GroupBox()
        Me.ChkNUM = New System.Windows.Forms.CheckBox()
        Me.ChkListening = New System.Windows.Forms.CheckBox()
        Me.ChkSpeaking = New System.Windows.Forms.CheckBox()
        Me.ChkDLG = New System.Windows.Forms.CheckBox()
        Me.ChkOCM = New System.Windows.Forms.CheckBox()
        Me.ChkWTG = New System.Windows.Forms.CheckBox()
        Me.ChkRDG = New System.Windows.Forms.CheckBox()
        Me.ChkLRG02 = New System.Windows.Forms.CheckBox()
        Me.ChkLRG01 = New System.Windows.Forms.CheckBox()
        Me.ChkLRG = New System.Windows.Forms.CheckBox()
        Me.GrpLevels = New System.Windows.Forms.GroupBox()
        Me.ChkLvl4 = New System.Windows.Forms.CheckBox()
        Me.ChkLvl3 = New System.Windows.Forms.CheckBox()
        Me.ChkLvl2 = New System.Windows.Forms.CheckBox()
        Me.ChkLvl1 = New System.Windows.Forms.CheckBox()
        Me.ChkPre1b = New System.Windows.Forms.CheckBox()
        Me.ChkPre1a = New System.Windows.Forms.CheckBox()
        Me.ChkSave = New System.Windows.Forms.CheckBox()
        Me.ChkBack = New System.Windows.Forms.CheckBox()
        Me.GrpNav = New System.Windows.Forms.GroupBox()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.TabSettings = New System.Windows.Forms.TabControl()
        Me.t1 = New System.Windows.Forms.TabPage()
        Me.GrpCourse = New System.Windows.Forms.GroupBox()
        Me.BtnCourse = New System.Windows.Forms.Button()
        Me.GrpAss = New System.Windows.Forms.GroupBox()
        Me.CbxInd = New System.Windows.Forms.ComboBox()
        Me.CbxDate = New System.Windows.Forms.DateTimePicker()
        Me.TxtAss = New System.Windows.Forms.TextBox()
        Me.TxtCand = New System.Windows.Forms.TextBox()
        Me.LblInd = New System.Windows.Forms.Label()
        Me.LblDate = New System.Windows.Forms.Label()
        Me.LblAss = New System.Windows.Forms.Label()
        Me.LblCand = New System.Windows.Forms.Label()
        Me.t2 = New System.Windows.Forms.TabPage()
        Me.GrpRec = New System.Windows.Forms.GroupBox()
        Me.ChkRecTell = New System.Windows.Forms.CheckBox()
        Me.ChkRecAsk = New System.Windows.Forms.CheckBox()
        Me.ChkRecord = New System.Windows.Forms.CheckBox()
        Me.t3 = New System.Windows.Forms.TabPage()
        Me.GrpScreenshots = New System.Windows.Forms.GroupBox()
        Me.ChkRepAssAss = New System.Windows.Forms.CheckBox()
        Me.ChkRepAssCand = New System.Windows.Forms.CheckBox()
        Me.GrpIndicator = New System.Windows.Forms.GroupBox()
        Me.ChkBrkIndComments = New System.Windows.Forms.CheckBox()
        Me.ChkBrkIndOverview = New System.Windows.Forms.CheckBox()
        Me.ChkBrkInd = New System.Windows.Forms.CheckBox()
        Me.ChkBrkIndRef = New System.Windows.Forms.CheckBox()
        Me.GrpSuppl = New System.Windows.Forms.GroupBox()
        Me.CheckSpkAct = New System.Windows.Forms.CheckBox()
        Me.ChkLrgPlan = New System.Windows.Forms.CheckBox()
        Me.ChkMap = New System.Windows.Forms.CheckBox()
        Me.ChkBrkSkillRec = New System.Windows.Forms.CheckBox()
        Me.GrpSect = New System.Windows.Forms.GroupBox()
        Me.ChkS3 = New System.Windows.Forms.CheckBox()
        Me.ChkS2 = New System.Windows.Forms.CheckBox()
        Me.ChkS1 = New System.Windows.Forms.CheckBox()
        Me.GrpSkill = New System.Windows.Forms.GroupBox()
        Me.ChkBrkSkill = New System.Windows.Forms.CheckBox()
        Me.ChkBrkSkillSpiky = New System.Windows.Forms.CheckBox()
        Me.ChkBrkSkillOverview = New System.Windows.Forms.CheckBox()
        Me.GrpOverview = New System.Windows.Forms.GroupBox()
        Me.ChkRepOverview = New System.Windows.Forms.CheckBox()
        Me.ChkRepCand = New System.Windows.Forms.CheckBox()
        Me.ChkRepBench = New System.Windows.Forms.CheckBox()
        Me.ChkRepSpike1 = New System.Windows.Forms.CheckBox()
        Me.TblButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnDefault = New System.Windows.Forms.Button()
        Me.ChkWtgTask = New System.Windows.Forms.CheckBox()
        Me.GrpSkills.SuspendLayout()
        Me.GrpLevels.SuspendLayout()
        Me.GrpNav.SuspendLayout()
        Me.TabSettings.SuspendLayout()
        Me.t1.SuspendLayout()
        Me.GrpCourse.SuspendLayout()
        Me.GrpAss.SuspendLayout()
        Me.t2.SuspendLayout()
        Me.GrpRec.SuspendLayout()
        Me.t3.SuspendLayout()
        Me.GrpScreenshots.SuspendLayout()
        Me.GrpIndicator.SuspendLayout()
        Me.GrpSuppl.SuspendLayout()
        Me.GrpSect.SuspendLayout()
        Me.GrpSkill.SuspendLayout()
        Me.GrpOverview.SuspendLayout()
        Me.TblButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpSkills
        '
        Me.GrpSkills.BackColor = System.Drawing.Color.Transparent
        Me.GrpSkills.Controls.Add(Me.ChkNUM)
        Me.GrpSkills.Controls.Add(Me.ChkListening)
        Me.GrpSkills.Controls.Add(Me.ChkSpeaking)
        Me.GrpSkills.Controls.Add(Me.ChkDLG)
        Me.GrpSkills.Controls.Add(Me.ChkOCM)
        Me.GrpSkills.Controls.Add(Me.ChkWTG)
        Me.GrpSkills.Controls.Add(Me.ChkRDG)
        Me.GrpSkills.Controls.Add(Me.ChkLRG02)
        Me.GrpSkills.Controls.Add(Me.ChkLRG01)
        Me.GrpSkills.Controls.Add(Me.ChkLRG)
        Me.GrpSkills.Location = New System.Drawing.Point(6, 9)
        Me.GrpSkills.Name = "GrpSkills"
        Me.GrpSkills.Size = New System.Drawing.Size(192, 305)
        Me.GrpSkills.TabIndex = 0
        Me.GrpSkills.TabStop = False
        Me.GrpSkills.Text = "Skills"
        '
        'ChkNUM
        '
        Me.ChkNUM.AutoSize = True
        Me.ChkNUM.Checked = True
        Me.ChkNUM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkNUM.Location = New System.Drawing.Point(26, 235)
        Me.ChkNUM.Name = "ChkNUM"
        Me.ChkNUM.Size = New System.Drawing.Size(88, 20)
        Me.ChkNUM.TabIndex = 7
        Me.ChkNUM.Text = "Numeracy"
        Me.ChkNUM.UseVisualStyleBackColor = True
        '
        'ChkListening
        '
        Me.ChkListening.AutoSize = True
        Me.ChkListening.Checked = True
        Me.ChkListening.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkListening.Location = New System.Drawing.Point(45, 206)
        Me.ChkListening.Name = "ChkListening"
        Me.ChkListening.Size = New System.Drawing.Size(79, 20)
        Me.ChkListening.TabIndex = 6
        Me.ChkListening.Text = "Listening"
        Me.ChkListening.UseVisualStyleBackColor = True
        '
        'ChkSpeaking
        '
        Me.ChkSpeaking.AutoSize = True
        Me.ChkSpeaking.Checked = True
        Me.ChkSpeaking.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSpeaking.Location = New System.Drawing.Point(45, 180)
        Me.ChkSpeaking.Name = "ChkSpeaking"
        Me.ChkSpeaking.Size = New System.Drawing.Size(84, 20)
        Me.ChkSpeaking.TabIndex = 6
        Me.ChkSpeaking.Text = "Speaking"
        Me.ChkSpeaking.UseVisualStyleBackColor = True
        '
        'ChkDLG
        '
        Me.ChkDLG.AutoSize = True
        Me.ChkDLG.Checked = True
        Me.ChkDLG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDLG.Location = New System.Drawing.Point(26, 261)
        Me.ChkDLG.Name = "ChkDLG"
        Me.ChkDLG.Size = New System.Drawing.Size(110, 20)
        Me.ChkDLG.TabIndex = 5
        Me.ChkDLG.Text = "Digital literacy"
        Me.ChkDLG.UseVisualStyleBackColor = True
        '
        'ChkOCM
        '
        Me.ChkOCM.AutoSize = True
        Me.ChkOCM.Checked = True
        Me.ChkOCM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkOCM.Location = New System.Drawing.Point(26, 154)
        Me.ChkOCM.Name = "ChkOCM"
        Me.ChkOCM.Size = New System.Drawing.Size(144, 20)
        Me.ChkOCM.TabIndex = 5
        Me.ChkOCM.Text = "Oral communication"
        Me.ChkOCM.UseVisualStyleBackColor = True
        '
        'ChkWTG
        '
        Me.ChkWTG.AutoSize = True
        Me.ChkWTG.Checked = True
        Me.ChkWTG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkWTG.Location = New System.Drawing.Point(26, 128)
        Me.ChkWTG.Name = "ChkWTG"
        Me.ChkWTG.Size = New System.Drawing.Size(67, 20)
        Me.ChkWTG.TabIndex = 4
        Me.ChkWTG.Text = "Writing"
        Me.ChkWTG.UseVisualStyleBackColor = True
        '
        'ChkRDG
        '
        Me.ChkRDG.AutoSize = True
        Me.ChkRDG.Checked = True
        Me.ChkRDG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRDG.Location = New System.Drawing.Point(26, 102)
        Me.ChkRDG.Name = "ChkRDG"
        Me.ChkRDG.Size = New System.Drawing.Size(78, 20)
        Me.ChkRDG.TabIndex = 3
        Me.ChkRDG.Text = "Reading"
        Me.ChkRDG.UseVisualStyleBackColor = True
        '
        'ChkLRG02
        '
        Me.ChkLRG02.AutoSize = True
        Me.ChkLRG02.Checked = True
        Me.ChkLRG02.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLRG02.Location = New System.Drawing.Point(45, 76)
        Me.ChkLRG02.Name = "ChkLRG02"
        Me.ChkLRG02.Size = New System.Drawing.Size(126, 20)
        Me.ChkLRG02.TabIndex = 2
        Me.ChkLRG02.Text = "Organising tasks"
        Me.ChkLRG02.UseVisualStyleBackColor = True
        '
        'ChkLRG01
        '
        Me.ChkLRG01.AutoSize = True
        Me.ChkLRG01.Checked = True
        Me.ChkLRG01.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLRG01.Location = New System.Drawing.Point(45, 50)
        Me.ChkLRG01.Name = "ChkLRG01"
        Me.ChkLRG01.Size = New System.Drawing.Size(107, 20)
        Me.ChkLRG01.TabIndex = 1
        Me.ChkLRG01.Text = "Learning plan"
        Me.ChkLRG01.UseVisualStyleBackColor = True
        '
        'ChkLRG
        '
        Me.ChkLRG.AutoSize = True
        Me.ChkLRG.Checked = True
        Me.ChkLRG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLRG.Location = New System.Drawing.Point(26, 24)
        Me.ChkLRG.Name = "ChkLRG"
        Me.ChkLRG.Size = New System.Drawing.Size(78, 20)
        Me.ChkLRG.TabIndex = 0
        Me.ChkLRG.Text = "Learning"
        Me.ChkLRG.UseVisualStyleBackColor = True
        '
        'GrpLevels
        '
        Me.GrpLevels.BackColor = System.Drawing.Color.Transparent
        Me.GrpLevels.Controls.Add(Me.ChkLvl4)
        Me.GrpLevels.Controls.Add(Me.ChkLvl3)
        Me.GrpLevels.Controls.Add(Me.ChkLvl2)
        Me.GrpLevels.Controls.Add(Me.ChkLvl1)
        Me.GrpLevels.Controls.Add(Me.ChkPre1b)
        Me.GrpLevels.Controls.Add(Me.ChkPre1a)
        Me.GrpLevels.Location = New System.Drawing.Point(207, 9)
        Me.GrpLevels.Name = "GrpLevels"
        Me.GrpLevels.Size = New System.Drawing.Size(127, 303)
        Me.GrpLevels.TabIndex = 1
        Me.GrpLevels.TabStop = False
        Me.GrpLevels.Text = "Levels"
        '
        'ChkLvl4
        '
        Me.ChkLvl4.AutoSize = True
        Me.ChkLvl4.Checked = True
        Me.ChkLvl4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLvl4.Location = New System.Drawing.Point(27, 30)
        Me.ChkLvl4.Name = "ChkLvl4"
        Me.ChkLvl4.Size = New System.Drawing.Size(69, 20)
        Me.ChkLvl4.TabIndex = 0
        Me.ChkLvl4.Text = "Level 4"
        Me.ChkLvl4.UseVisualStyleBackColor = True
        '
        'ChkLvl3
        '
        Me.ChkLvl3.AutoSize = True
        Me.ChkLvl3.Checked = True
        Me.ChkLvl3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLvl3.Location = New System.Drawing.Point(27, 76)
        Me.ChkLvl3.Name = "ChkLvl3"
        Me.ChkLvl3.Size = New System.Drawing.Size(69, 20)
        Me.ChkLvl3.TabIndex = 0
        Me.ChkLvl3.Text = "Level 3"
        Me.ChkLvl3.UseVisualStyleBackColor = True
        '
        'ChkLvl2
        '
        Me.ChkLvl2.AutoSize = True
        Me.ChkLvl2.Checked = True
        Me.ChkLvl2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLvl2.Location = New System.Drawing.Point(27, 122)
        Me.ChkLvl2.Name = "ChkLvl2"
        Me.ChkLvl2.Size = New System.Drawing.Size(69, 20)
        Me.ChkLvl2.TabIndex = 0
        Me.ChkLvl2.Text = "Level 2"
        Me.ChkLvl2.UseVisualStyleBackColor = True
        '
        'ChkLvl1
        '
        Me.ChkLvl1.AutoSize = True
        Me.ChkLvl1.Checked = True
        Me.ChkLvl1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLvl1.Location = New System.Drawing.Point(27, 168)
        Me.ChkLvl1.Name = "ChkLvl1"
        Me.ChkLvl1.Size = New System.Drawing.Size(69, 20)
        Me.ChkLvl1.TabIndex = 0
        Me.ChkLvl1.Text = "Level 1"
        Me.ChkLvl1.UseVisualStyleBackColor = True
        '
        'ChkPre1b
        '
        Me.ChkPre1b.AutoSize = True
        Me.ChkPre1b.Checked = True
        Me.ChkPre1b.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPre1b.Location = New System.Drawing.Point(27, 214)
        Me.ChkPre1b.Name = "ChkPre1b"
        Me.ChkPre1b.Size = New System.Drawing.Size(66, 20)
        Me.ChkPre1b.TabIndex = 0
        Me.ChkPre1b.Text = "Pre-1b"
        Me.ChkPre1b.UseVisualStyleBackColor = True
        '
        'ChkPre1a
        '
        Me.ChkPre1a.AutoSize = True
        Me.ChkPre1a.Checked = True
        Me.ChkPre1a.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPre1a.Location = New System.Drawing.Point(27, 260)
        Me.ChkPre1a.Name = "ChkPre1a"
        Me.ChkPre1a.Size = New System.Drawing.Size(66, 20)
        Me.ChkPre1a.TabIndex = 0
        Me.ChkPre1a.Text = "Pre-1a"
        Me.ChkPre1a.UseVisualStyleBackColor = True
        '
        'ChkSave
        '
        Me.ChkSave.AutoSize = True
        Me.ChkSave.Checked = True
        Me.ChkSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSave.Location = New System.Drawing.Point(29, 30)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(198, 20)
        Me.ChkSave.TabIndex = 4
        Me.ChkSave.Text = "Allow users to save progress"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'ChkBack
        '
        Me.ChkBack.AutoSize = True
        Me.ChkBack.Checked = True
        Me.ChkBack.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBack.Location = New System.Drawing.Point(29, 64)
        Me.ChkBack.Name = "ChkBack"
        Me.ChkBack.Size = New System.Drawing.Size(177, 36)
        Me.ChkBack.TabIndex = 5
        Me.ChkBack.Text = "Allow users to go back to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "previous activities"
        Me.ChkBack.UseVisualStyleBackColor = True
        '
        'GrpNav
        '
        Me.GrpNav.BackColor = System.Drawing.Color.Transparent
        Me.GrpNav.Controls.Add(Me.ChkSave)
        Me.GrpNav.Controls.Add(Me.ChkBack)
        Me.GrpNav.Location = New System.Drawing.Point(340, 9)
        Me.GrpNav.Name = "GrpNav"
        Me.GrpNav.Size = New System.Drawing.Size(237, 122)
        Me.GrpNav.TabIndex = 2
        Me.GrpNav.TabStop = False
        Me.GrpNav.Text = "Navigation"
        '
        'BtnApply
        '
        Me.BtnApply.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnApply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnApply.Image = My.Resources.Resources.ok
        Me.BtnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnApply.Location = New System.Drawing.Point(300, 3)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(291, 65)
        Me.BtnApply.TabIndex = 10
        Me.BtnApply.Text = "Apply changes"
        Me.BtnApply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'TabSettings
        '
        Me.TabSettings.Controls.Add(Me.t1)
        Me.TabSettings.Controls.Add(Me.t2)
        Me.TabSettings.Controls.Add(Me.t3)
        Me.TabSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabSettings.Location = New System.Drawing.Point(0, 0)
        Me.TabSettings.Name = "TabSettings"
        Me.TabSettings.SelectedIndex = 0
        Me.TabSettings.Size = New System.Drawing.Size(594, 344)
        Me.TabSettings.TabIndex = 11
        '
        't1
        '
        Me.t1.Controls.Add(Me.GrpCourse)
        Me.t1.Controls.Add(Me.GrpAss)
        Me.t1.Location = New System.Drawing.Point(4, 25)
        Me.t1.Name = "t1"
        Me.t1.Padding = New System.Windows.Forms.Padding(3)
        Me.t1.Size = New System.Drawing.Size(586, 315)
        Me.t1.TabIndex = 0
        Me.t1.Text = "Candidate"
        Me.t1.UseVisualStyleBackColor = True
        '
        'GrpCourse
        '
        Me.GrpCourse.Controls.Add(Me.BtnCourse)
        Me.GrpCourse.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GrpCourse.Location = New System.Drawing.Point(3, 216)
        Me.GrpCourse.Name = "GrpCourse"
        Me.GrpCourse.Size = New System.Drawing.Size(580, 96)
        Me.GrpCourse.TabIndex = 11
        Me.GrpCourse.TabStop = False
        Me.GrpCourse.Text = "Course benchmark"
        '
        'BtnCourse
        '
        Me.BtnCourse.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BtnCourse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnCourse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCourse.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCourse.Location = New System.Drawing.Point(3, 18)
        Me.BtnCourse.Name = "BtnCourse"
        Me.BtnCourse.Size = New System.Drawing.Size(574, 75)
        Me.BtnCourse.TabIndex = 4
        Me.BtnCourse.Text = "Course name"
        Me.BtnCourse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCourse.UseVisualStyleBackColor = False
        '
        'GrpAss
        '
        Me.GrpAss.Controls.Add(Me.CbxInd)
        Me.GrpAss.Controls.Add(Me.CbxDate)
        Me.GrpAss.Controls.Add(Me.TxtAss)
        Me.GrpAss.Controls.Add(Me.TxtCand)
        Me.GrpAss.Controls.Add(Me.LblInd)
        Me.GrpAss.Controls.Add(Me.LblDate)
        Me.GrpAss.Controls.Add(Me.LblAss)
        Me.GrpAss.Controls.Add(Me.LblCand)
        Me.GrpAss.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpAss.Location = New System.Drawing.Point(3, 3)
        Me.GrpAss.Name = "GrpAss"
        Me.GrpAss.Size = New System.Drawing.Size(580, 207)
        Me.GrpAss.TabIndex = 10
        Me.GrpAss.TabStop = False
        Me.GrpAss.Text = "This assessment"
        '
        'CbxInd
        '
        Me.CbxInd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxInd.FormattingEnabled = True
        Me.CbxInd.Items.AddRange(New Object() {"Tourism", "Health", "Land management", "Mining", "Education", "Community services"})
        Me.CbxInd.Location = New System.Drawing.Point(281, 162)
        Me.CbxInd.Name = "CbxInd"
        Me.CbxInd.Size = New System.Drawing.Size(279, 32)
        Me.CbxInd.TabIndex = 4
        '
        'CbxDate
        '
        Me.CbxDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.CbxDate.Location = New System.Drawing.Point(26, 165)
        Me.CbxDate.Name = "CbxDate"
        Me.CbxDate.Size = New System.Drawing.Size(236, 29)
        Me.CbxDate.TabIndex = 3
        '
        'TxtAss
        '
        Me.TxtAss.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAss.Location = New System.Drawing.Point(26, 108)
        Me.TxtAss.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtAss.Name = "TxtAss"
        Me.TxtAss.Size = New System.Drawing.Size(534, 29)
        Me.TxtAss.TabIndex = 2
        '
        'TxtCand
        '
        Me.TxtCand.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCand.Location = New System.Drawing.Point(26, 53)
        Me.TxtCand.Margin = New System.Windows.Forms.Padding(5)
        Me.TxtCand.Name = "TxtCand"
        Me.TxtCand.Size = New System.Drawing.Size(534, 29)
        Me.TxtCand.TabIndex = 2
        '
        'LblInd
        '
        Me.LblInd.AutoSize = True
        Me.LblInd.Location = New System.Drawing.Point(278, 146)
        Me.LblInd.Name = "LblInd"
        Me.LblInd.Size = New System.Drawing.Size(56, 16)
        Me.LblInd.TabIndex = 1
        Me.LblInd.Text = "Industry:"
        '
        'LblDate
        '
        Me.LblDate.AutoSize = True
        Me.LblDate.Location = New System.Drawing.Point(23, 146)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.Size = New System.Drawing.Size(114, 16)
        Me.LblDate.TabIndex = 1
        Me.LblDate.Text = "Assessment date:"
        '
        'LblAss
        '
        Me.LblAss.AutoSize = True
        Me.LblAss.Location = New System.Drawing.Point(23, 89)
        Me.LblAss.Name = "LblAss"
        Me.LblAss.Size = New System.Drawing.Size(104, 16)
        Me.LblAss.TabIndex = 0
        Me.LblAss.Text = "Assessor name:"
        '
        'LblCand
        '
        Me.LblCand.AutoSize = True
        Me.LblCand.Location = New System.Drawing.Point(23, 33)
        Me.LblCand.Name = "LblCand"
        Me.LblCand.Size = New System.Drawing.Size(109, 16)
        Me.LblCand.TabIndex = 0
        Me.LblCand.Text = "Candidate name:"
        '
        't2
        '
        Me.t2.Controls.Add(Me.GrpRec)
        Me.t2.Controls.Add(Me.GrpSkills)
        Me.t2.Controls.Add(Me.GrpLevels)
        Me.t2.Controls.Add(Me.GrpNav)
        Me.t2.Location = New System.Drawing.Point(4, 25)
        Me.t2.Name = "t2"
        Me.t2.Padding = New System.Windows.Forms.Padding(3)
        Me.t2.Size = New System.Drawing.Size(586, 315)
        Me.t2.TabIndex = 1
        Me.t2.Text = "Assessment"
        Me.t2.UseVisualStyleBackColor = True
        '
        'GrpRec
        '
        Me.GrpRec.BackColor = System.Drawing.Color.Transparent
        Me.GrpRec.Controls.Add(Me.ChkRecTell)
        Me.GrpRec.Controls.Add(Me.ChkRecAsk)
        Me.GrpRec.Controls.Add(Me.ChkRecord)
        Me.GrpRec.Location = New System.Drawing.Point(340, 137)
        Me.GrpRec.Name = "GrpRec"
        Me.GrpRec.Size = New System.Drawing.Size(237, 172)
        Me.GrpRec.TabIndex = 10
        Me.GrpRec.TabStop = False
        Me.GrpRec.Text = "Recording"
        '
        'ChkRecTell
        '
        Me.ChkRecTell.AutoSize = True
        Me.ChkRecTell.Checked = True
        Me.ChkRecTell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRecTell.Location = New System.Drawing.Point(54, 104)
        Me.ChkRecTell.Name = "ChkRecTell"
        Me.ChkRecTell.Size = New System.Drawing.Size(168, 36)
        Me.ChkRecTell.TabIndex = 10
        Me.ChkRecTell.Text = "Tell me when recording " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "has finished"
        Me.ChkRecTell.UseVisualStyleBackColor = True
        '
        'ChkRecAsk
        '
        Me.ChkRecAsk.AutoSize = True
        Me.ChkRecAsk.Checked = True
        Me.ChkRecAsk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRecAsk.Location = New System.Drawing.Point(54, 78)
        Me.ChkRecAsk.Name = "ChkRecAsk"
        Me.ChkRecAsk.Size = New System.Drawing.Size(105, 20)
        Me.ChkRecAsk.TabIndex = 9
        Me.ChkRecAsk.Text = "Ask to record"
        Me.ChkRecAsk.UseVisualStyleBackColor = True
        '
        'ChkRecord
        '
        Me.ChkRecord.AutoSize = True
        Me.ChkRecord.Checked = True
        Me.ChkRecord.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRecord.Location = New System.Drawing.Point(30, 40)
        Me.ChkRecord.Name = "ChkRecord"
        Me.ChkRecord.Size = New System.Drawing.Size(176, 20)
        Me.ChkRecord.TabIndex = 8
        Me.ChkRecord.Text = "Record speaking section"
        Me.ChkRecord.UseVisualStyleBackColor = True
        '
        't3
        '
        Me.t3.Controls.Add(Me.GrpScreenshots)
        Me.t3.Controls.Add(Me.GrpIndicator)
        Me.t3.Controls.Add(Me.GrpSuppl)
        Me.t3.Controls.Add(Me.GrpSect)
        Me.t3.Controls.Add(Me.GrpSkill)
        Me.t3.Controls.Add(Me.GrpOverview)
        Me.t3.Location = New System.Drawing.Point(4, 25)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(586, 315)
        Me.t3.TabIndex = 2
        Me.t3.Text = "Reporting"
        Me.t3.UseVisualStyleBackColor = True
        '
        'GrpScreenshots
        '
        Me.GrpScreenshots.Controls.Add(Me.ChkRepAssAss)
        Me.GrpScreenshots.Controls.Add(Me.ChkRepAssCand)
        Me.GrpScreenshots.Location = New System.Drawing.Point(388, 168)
        Me.GrpScreenshots.Name = "GrpScreenshots"
        Me.GrpScreenshots.Size = New System.Drawing.Size(190, 128)
        Me.GrpScreenshots.TabIndex = 10
        Me.GrpScreenshots.TabStop = False
        Me.GrpScreenshots.Text = "Screenshots"
        '
        'ChkRepAssAss
        '
        Me.ChkRepAssAss.AutoSize = True
        Me.ChkRepAssAss.Checked = True
        Me.ChkRepAssAss.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRepAssAss.Location = New System.Drawing.Point(29, 77)
        Me.ChkRepAssAss.Name = "ChkRepAssAss"
        Me.ChkRepAssAss.Size = New System.Drawing.Size(150, 20)
        Me.ChkRepAssAss.TabIndex = 2
        Me.ChkRepAssAss.Text = "Assessor responses"
        Me.ChkRepAssAss.UseVisualStyleBackColor = True
        '
        'ChkRepAssCand
        '
        Me.ChkRepAssCand.AutoSize = True
        Me.ChkRepAssCand.Checked = True
        Me.ChkRepAssCand.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRepAssCand.Location = New System.Drawing.Point(28, 45)
        Me.ChkRepAssCand.Name = "ChkRepAssCand"
        Me.ChkRepAssCand.Size = New System.Drawing.Size(143, 20)
        Me.ChkRepAssCand.TabIndex = 1
        Me.ChkRepAssCand.Text = "Candidate activities"
        Me.ChkRepAssCand.UseVisualStyleBackColor = True
        '
        'GrpIndicator
        '
        Me.GrpIndicator.Controls.Add(Me.ChkBrkIndComments)
        Me.GrpIndicator.Controls.Add(Me.ChkBrkIndOverview)
        Me.GrpIndicator.Controls.Add(Me.ChkBrkInd)
        Me.GrpIndicator.Controls.Add(Me.ChkBrkIndRef)
        Me.GrpIndicator.Location = New System.Drawing.Point(388, 13)
        Me.GrpIndicator.Name = "GrpIndicator"
        Me.GrpIndicator.Size = New System.Drawing.Size(190, 149)
        Me.GrpIndicator.TabIndex = 9
        Me.GrpIndicator.TabStop = False
        Me.GrpIndicator.Text = "Indicator breakdowns"
        '
        'ChkBrkIndComments
        '
        Me.ChkBrkIndComments.AutoSize = True
        Me.ChkBrkIndComments.Checked = True
        Me.ChkBrkIndComments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBrkIndComments.Location = New System.Drawing.Point(38, 83)
        Me.ChkBrkIndComments.Name = "ChkBrkIndComments"
        Me.ChkBrkIndComments.Size = New System.Drawing.Size(62, 20)
        Me.ChkBrkIndComments.TabIndex = 4
        Me.ChkBrkIndComments.Text = "Notes"
        Me.ChkBrkIndComments.UseVisualStyleBackColor = True
        '
        'ChkBrkIndOverview
        '
        Me.ChkBrkIndOverview.AutoSize = True
        Me.ChkBrkIndOverview.Checked = True
        Me.ChkBrkIndOverview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBrkIndOverview.Location = New System.Drawing.Point(38, 52)
        Me.ChkBrkIndOverview.Name = "ChkBrkIndOverview"
        Me.ChkBrkIndOverview.Size = New System.Drawing.Size(82, 20)
        Me.ChkBrkIndOverview.TabIndex = 5
        Me.ChkBrkIndOverview.Text = "Overview"
        Me.ChkBrkIndOverview.UseVisualStyleBackColor = True
        '
        'ChkBrkInd
        '
        Me.ChkBrkInd.AutoSize = True
        Me.ChkBrkInd.Checked = True
        Me.ChkBrkInd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBrkInd.Location = New System.Drawing.Point(18, 26)
        Me.ChkBrkInd.Name = "ChkBrkInd"
        Me.ChkBrkInd.Size = New System.Drawing.Size(155, 20)
        Me.ChkBrkInd.TabIndex = 4
        Me.ChkBrkInd.Text = "Breakdown indicators"
        Me.ChkBrkInd.UseVisualStyleBackColor = True
        '
        'ChkBrkIndRef
        '
        Me.ChkBrkIndRef.AutoSize = True
        Me.ChkBrkIndRef.Checked = True
        Me.ChkBrkIndRef.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBrkIndRef.Location = New System.Drawing.Point(38, 114)
        Me.ChkBrkIndRef.Name = "ChkBrkIndRef"
        Me.ChkBrkIndRef.Size = New System.Drawing.Size(96, 20)
        Me.ChkBrkIndRef.TabIndex = 2
        Me.ChkBrkIndRef.Text = "References"
        Me.ChkBrkIndRef.UseVisualStyleBackColor = True
        '
        'GrpSuppl
        '
        Me.GrpSuppl.Controls.Add(Me.ChkWtgTask)
        Me.GrpSuppl.Controls.Add(Me.CheckSpkAct)
        Me.GrpSuppl.Controls.Add(Me.ChkLrgPlan)
        Me.GrpSuppl.Controls.Add(Me.ChkMap)
        Me.GrpSuppl.Controls.Add(Me.ChkBrkSkillRec)
        Me.GrpSuppl.Location = New System.Drawing.Point(188, 123)
        Me.GrpSuppl.Name = "GrpSuppl"
        Me.GrpSuppl.Size = New System.Drawing.Size(194, 173)
        Me.GrpSuppl.TabIndex = 7
        Me.GrpSuppl.TabStop = False
        Me.GrpSuppl.Text = "Supplementary material"
        '
        'CheckSpkAct
        '
        Me.CheckSpkAct.AutoSize = True
        Me.CheckSpkAct.Checked = True
        Me.CheckSpkAct.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckSpkAct.Location = New System.Drawing.Point(35, 59)
        Me.CheckSpkAct.Name = "CheckSpkAct"
        Me.CheckSpkAct.Size = New System.Drawing.Size(139, 20)
        Me.CheckSpkAct.TabIndex = 2
        Me.CheckSpkAct.Text = "Speaking activities"
        Me.CheckSpkAct.UseVisualStyleBackColor = True
        '
        'ChkLrgPlan
        '
        Me.ChkLrgPlan.AutoSize = True
        Me.ChkLrgPlan.Checked = True
        Me.ChkLrgPlan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLrgPlan.Location = New System.Drawing.Point(35, 87)
        Me.ChkLrgPlan.Name = "ChkLrgPlan"
        Me.ChkLrgPlan.Size = New System.Drawing.Size(107, 20)
        Me.ChkLrgPlan.TabIndex = 2
        Me.ChkLrgPlan.Text = "Learning plan"
        Me.ChkLrgPlan.UseVisualStyleBackColor = True
        '
        'ChkMap
        '
        Me.ChkMap.AutoSize = True
        Me.ChkMap.Checked = True
        Me.ChkMap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMap.Location = New System.Drawing.Point(35, 31)
        Me.ChkMap.Name = "ChkMap"
        Me.ChkMap.Size = New System.Drawing.Size(118, 20)
        Me.ChkMap.TabIndex = 0
        Me.ChkMap.Text = "Progress maps"
        Me.ChkMap.UseVisualStyleBackColor = True
        '
        'ChkBrkSkillRec
        '
        Me.ChkBrkSkillRec.AutoSize = True
        Me.ChkBrkSkillRec.Checked = True
        Me.ChkBrkSkillRec.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBrkSkillRec.Location = New System.Drawing.Point(35, 143)
        Me.ChkBrkSkillRec.Name = "ChkBrkSkillRec"
        Me.ChkBrkSkillRec.Size = New System.Drawing.Size(140, 20)
        Me.ChkBrkSkillRec.TabIndex = 1
        Me.ChkBrkSkillRec.Text = "Recommendations"
        Me.ChkBrkSkillRec.UseVisualStyleBackColor = True
        '
        'GrpSect
        '
        Me.GrpSect.Controls.Add(Me.ChkS3)
        Me.GrpSect.Controls.Add(Me.ChkS2)
        Me.GrpSect.Controls.Add(Me.ChkS1)
        Me.GrpSect.Location = New System.Drawing.Point(8, 168)
        Me.GrpSect.Name = "GrpSect"
        Me.GrpSect.Size = New System.Drawing.Size(174, 128)
        Me.GrpSect.TabIndex = 6
        Me.GrpSect.TabStop = False
        Me.GrpSect.Text = "Section breakdowns"
        '
        'ChkS3
        '
        Me.ChkS3.AutoSize = True
        Me.ChkS3.Checked = True
        Me.ChkS3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkS3.Location = New System.Drawing.Point(28, 98)
        Me.ChkS3.Name = "ChkS3"
        Me.ChkS3.Size = New System.Drawing.Size(81, 20)
        Me.ChkS3.TabIndex = 4
        Me.ChkS3.Text = "Section 3"
        Me.ChkS3.UseVisualStyleBackColor = True
        '
        'ChkS2
        '
        Me.ChkS2.AutoSize = True
        Me.ChkS2.Checked = True
        Me.ChkS2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkS2.Location = New System.Drawing.Point(28, 63)
        Me.ChkS2.Name = "ChkS2"
        Me.ChkS2.Size = New System.Drawing.Size(81, 20)
        Me.ChkS2.TabIndex = 3
        Me.ChkS2.Text = "Section 2"
        Me.ChkS2.UseVisualStyleBackColor = True
        '
        'ChkS1
        '
        Me.ChkS1.AutoSize = True
        Me.ChkS1.Checked = True
        Me.ChkS1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkS1.Location = New System.Drawing.Point(28, 28)
        Me.ChkS1.Name = "ChkS1"
        Me.ChkS1.Size = New System.Drawing.Size(81, 20)
        Me.ChkS1.TabIndex = 0
        Me.ChkS1.Text = "Section 1"
        Me.ChkS1.UseVisualStyleBackColor = True
        '
        'GrpSkill
        '
        Me.GrpSkill.Controls.Add(Me.ChkBrkSkill)
        Me.GrpSkill.Controls.Add(Me.ChkBrkSkillSpiky)
        Me.GrpSkill.Controls.Add(Me.ChkBrkSkillOverview)
        Me.GrpSkill.Location = New System.Drawing.Point(188, 13)
        Me.GrpSkill.Name = "GrpSkill"
        Me.GrpSkill.Size = New System.Drawing.Size(194, 104)
        Me.GrpSkill.TabIndex = 5
        Me.GrpSkill.TabStop = False
        Me.GrpSkill.Text = "Skill breakdowns"
        '
        'ChkBrkSkill
        '
        Me.ChkBrkSkill.AutoSize = True
        Me.ChkBrkSkill.Checked = True
        Me.ChkBrkSkill.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBrkSkill.Location = New System.Drawing.Point(16, 26)
        Me.ChkBrkSkill.Name = "ChkBrkSkill"
        Me.ChkBrkSkill.Size = New System.Drawing.Size(127, 20)
        Me.ChkBrkSkill.TabIndex = 3
        Me.ChkBrkSkill.Text = "Breakdown skills"
        Me.ChkBrkSkill.UseVisualStyleBackColor = True
        '
        'ChkBrkSkillSpiky
        '
        Me.ChkBrkSkillSpiky.AutoSize = True
        Me.ChkBrkSkillSpiky.Checked = True
        Me.ChkBrkSkillSpiky.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBrkSkillSpiky.Location = New System.Drawing.Point(34, 78)
        Me.ChkBrkSkillSpiky.Name = "ChkBrkSkillSpiky"
        Me.ChkBrkSkillSpiky.Size = New System.Drawing.Size(100, 20)
        Me.ChkBrkSkillSpiky.TabIndex = 1
        Me.ChkBrkSkillSpiky.Text = "Spiky profile"
        Me.ChkBrkSkillSpiky.UseVisualStyleBackColor = True
        '
        'ChkBrkSkillOverview
        '
        Me.ChkBrkSkillOverview.AutoSize = True
        Me.ChkBrkSkillOverview.Checked = True
        Me.ChkBrkSkillOverview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBrkSkillOverview.Location = New System.Drawing.Point(34, 52)
        Me.ChkBrkSkillOverview.Name = "ChkBrkSkillOverview"
        Me.ChkBrkSkillOverview.Size = New System.Drawing.Size(82, 20)
        Me.ChkBrkSkillOverview.TabIndex = 1
        Me.ChkBrkSkillOverview.Text = "Overview"
        Me.ChkBrkSkillOverview.UseVisualStyleBackColor = True
        '
        'GrpOverview
        '
        Me.GrpOverview.Controls.Add(Me.ChkRepOverview)
        Me.GrpOverview.Controls.Add(Me.ChkRepCand)
        Me.GrpOverview.Controls.Add(Me.ChkRepBench)
        Me.GrpOverview.Controls.Add(Me.ChkRepSpike1)
        Me.GrpOverview.Location = New System.Drawing.Point(8, 13)
        Me.GrpOverview.Name = "GrpOverview"
        Me.GrpOverview.Size = New System.Drawing.Size(174, 149)
        Me.GrpOverview.TabIndex = 4
        Me.GrpOverview.TabStop = False
        Me.GrpOverview.Text = "Overview"
        '
        'ChkRepOverview
        '
        Me.ChkRepOverview.AutoSize = True
        Me.ChkRepOverview.Checked = True
        Me.ChkRepOverview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRepOverview.Location = New System.Drawing.Point(22, 113)
        Me.ChkRepOverview.Name = "ChkRepOverview"
        Me.ChkRepOverview.Size = New System.Drawing.Size(82, 20)
        Me.ChkRepOverview.TabIndex = 4
        Me.ChkRepOverview.Text = "Overview"
        Me.ChkRepOverview.UseVisualStyleBackColor = True
        '
        'ChkRepCand
        '
        Me.ChkRepCand.AutoSize = True
        Me.ChkRepCand.Checked = True
        Me.ChkRepCand.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRepCand.Location = New System.Drawing.Point(22, 26)
        Me.ChkRepCand.Name = "ChkRepCand"
        Me.ChkRepCand.Size = New System.Drawing.Size(131, 20)
        Me.ChkRepCand.TabIndex = 0
        Me.ChkRepCand.Text = "Candidate details"
        Me.ChkRepCand.UseVisualStyleBackColor = True
        '
        'ChkRepBench
        '
        Me.ChkRepBench.AutoSize = True
        Me.ChkRepBench.Checked = True
        Me.ChkRepBench.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRepBench.Location = New System.Drawing.Point(22, 84)
        Me.ChkRepBench.Name = "ChkRepBench"
        Me.ChkRepBench.Size = New System.Drawing.Size(101, 20)
        Me.ChkRepBench.TabIndex = 3
        Me.ChkRepBench.Text = "Benchmarks"
        Me.ChkRepBench.UseVisualStyleBackColor = True
        '
        'ChkRepSpike1
        '
        Me.ChkRepSpike1.AutoSize = True
        Me.ChkRepSpike1.Checked = True
        Me.ChkRepSpike1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRepSpike1.Location = New System.Drawing.Point(22, 55)
        Me.ChkRepSpike1.Name = "ChkRepSpike1"
        Me.ChkRepSpike1.Size = New System.Drawing.Size(100, 20)
        Me.ChkRepSpike1.TabIndex = 1
        Me.ChkRepSpike1.Text = "Spiky profile"
        Me.ChkRepSpike1.UseVisualStyleBackColor = True
        '
        'TblButtons
        '
        Me.TblButtons.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.TblButtons.ColumnCount = 2
        Me.TblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblButtons.Controls.Add(Me.BtnApply, 1, 0)
        Me.TblButtons.Controls.Add(Me.BtnDefault, 0, 0)
        Me.TblButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TblButtons.Location = New System.Drawing.Point(0, 344)
        Me.TblButtons.Name = "TblButtons"
        Me.TblButtons.RowCount = 1
        Me.TblButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblButtons.Size = New System.Drawing.Size(594, 71)
        Me.TblButtons.TabIndex = 12
        '
        'BtnDefault
        '
        Me.BtnDefault.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnDefault.Enabled = False
        Me.BtnDefault.Image = My.Resources.Resources.save
        Me.BtnDefault.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnDefault.Location = New System.Drawing.Point(3, 3)
        Me.BtnDefault.Name = "BtnDefault"
        Me.BtnDefault.Size = New System.Drawing.Size(291, 65)
        Me.BtnDefault.TabIndex = 11
        Me.BtnDefault.Text = "Save as default settings"
        Me.BtnDefault.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnDefault.UseVisualStyleBackColor = True
        '
        'ChkWtgTask
        '
        Me.ChkWtgTask.AutoSize = True
        Me.ChkWtgTask.Checked = True
        Me.ChkWtgTask.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkWtgTask.Location = New System.Drawing.Point(35, 115)
        Me.ChkWtgTask.Name = "ChkWtgTask"
        Me.ChkWtgTask.Size = New System.Drawing.Size(102, 20)
        Me.ChkWtgTask.TabIndex = 3
        Me.ChkWtgTask.Text = "Writing tasks"
        Me.ChkWtgTask.UseVisualStyleBackColor = True
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.TabSettings)
        Me.Controls.Add(Me.TblButtons)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Settings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.GrpSkills.ResumeLayout(False)
        Me.GrpSkills.PerformLayout()
        Me.GrpLevels.ResumeLayout(False)
        Me.GrpLevels.PerformLayout()
        Me.GrpNav.ResumeLayout(False)
        Me.GrpNav.PerformLayout()
        Me.TabSettings.ResumeLayout(False)
        Me.t1.ResumeLayout(False)
        Me.GrpCourse.ResumeLayout(False)
        Me.GrpAss.ResumeLayout(False)
        Me.GrpAss.PerformLayout()
        Me.t2.ResumeLayout(False)
        Me.GrpRec.ResumeLayout(False)
        Me.GrpRec.PerformLayout()
        Me.t3.ResumeLayout(False)
        Me.GrpScreenshots.ResumeLayout(False)
        Me.GrpScreenshots.PerformLayout()
        Me.GrpIndicator.ResumeLayout(False)
        Me.GrpIndicator.PerformLayout()
        Me.GrpSuppl.ResumeLayout(False)
        Me.GrpSuppl.PerformLayout()
        Me.GrpSect.ResumeLayout(False)
        Me.GrpSect.PerformLayout()
        Me.GrpSkill.ResumeLayout(False)
        Me.GrpSkill.PerformLayout()
        Me.GrpOverview.ResumeLayout(False)
        Me.GrpOverview.PerformLayout()
        Me.TblButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GrpSkills As GroupBox
    Friend WithEvents ChkListening As CheckBox
    Friend WithEvents ChkSpeaking As CheckBox
    Friend WithEvents ChkDLG As CheckBox
    Friend WithEvents ChkOCM As CheckBox
    Friend WithEvents ChkWTG As CheckBox
    Friend WithEvents ChkRDG As CheckBox
    Friend WithEvents ChkLRG02 As CheckBox
    Friend WithEvents ChkLRG01 As CheckBox
    Friend WithEvents ChkLRG As CheckBox
    Friend WithEvents GrpLevels As GroupBox
    Friend WithEvents ChkLvl4 As CheckBox
    Friend WithEvents ChkLvl3 As CheckBox
    Friend WithEvents ChkLvl2 As CheckBox
    Friend WithEvents ChkLvl1 As CheckBox
    Friend WithEvents ChkPre1b As CheckBox
    Friend WithEvents ChkPre1a As CheckBox
    Friend WithEvents ChkBack As CheckBox
    Friend WithEvents ChkSave As CheckBox
    Friend WithEvents GrpNav As GroupBox
    Friend WithEvents BtnApply As Button
    Friend WithEvents ChkNUM As CheckBox
    Friend WithEvents TabSettings As TabControl
    Friend WithEvents t1 As TabPage
    Friend WithEvents t2 As TabPage
    Friend WithEvents t3 As TabPage
    Friend WithEvents GrpAss As GroupBox
    Friend WithEvents CbxInd As ComboBox
    Friend WithEvents CbxDate As DateTimePicker
    Friend WithEvents TxtAss As TextBox
    Friend WithEvents TxtCand As TextBox
    Friend WithEvents LblInd As Label
    Friend WithEvents LblDate As Label
    Friend WithEvents LblAss As Label
    Friend WithEvents LblCand As Label
    Friend WithEvents GrpOverview As GroupBox
    Friend WithEvents ChkRepCand As CheckBox
    Friend WithEvents ChkRepBench As CheckBox
    Friend WithEvents ChkRepSpike1 As CheckBox
    Friend WithEvents ChkBrkSkillOverview As CheckBox
    Friend WithEvents ChkBrkSkillSpiky As CheckBox
    Friend WithEvents GrpSuppl As GroupBox
    Friend WithEvents ChkMap As CheckBox
    Friend WithEvents GrpSect As GroupBox
    Friend WithEvents ChkS1 As CheckBox
    Friend WithEvents ChkRepAssCand As CheckBox
    Friend WithEvents GrpSkill As GroupBox
    Friend WithEvents ChkBrkIndRef As CheckBox
    Friend WithEvents ChkBrkSkillRec As CheckBox
    Friend WithEvents ChkRepOverview As CheckBox
    Friend WithEvents ChkLrgPlan As CheckBox
    Friend WithEvents ChkRepAssAss As CheckBox
    Friend WithEvents GrpIndicator As GroupBox
    Friend WithEvents ChkBrkInd As CheckBox
    Friend WithEvents ChkBrkSkill As CheckBox
    Friend WithEvents ChkBrkIndComments As CheckBox
    Friend WithEvents ChkBrkIndOverview As CheckBox
    Friend WithEvents ChkS3 As CheckBox
    Friend WithEvents ChkS2 As CheckBox
    Friend WithEvents GrpScreenshots As GroupBox
    Friend WithEvents TblButtons As TableLayoutPanel
    Friend WithEvents BtnDefault As Button
    Friend WithEvents CheckSpkAct As CheckBox
    Friend WithEvents GrpCourse As GroupBox
    Friend WithEvents BtnCourse As Button
    Friend WithEvents GrpRec As GroupBox
    Friend WithEvents ChkRecTell As CheckBox
    Friend WithEvents ChkRecAsk As CheckBox
    Friend WithEvents ChkRecord As CheckBox
    Friend WithEvents ChkWtgTask As CheckBox
End Class
