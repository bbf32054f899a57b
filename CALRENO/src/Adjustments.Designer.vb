<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Adjustments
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
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.t1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Grp02 = New System.Windows.Forms.GroupBox()
        Me.BtnDef02 = New System.Windows.Forms.Button()
        Me.BtnOrig02 = New System.Windows.Forms.Button()
        Me.Txt02 = New System.Windows.Forms.TextBox()
        Me.Lblb02 = New System.Windows.Forms.Label()
        Me.Lbla02 = New System.Windows.Forms.Label()
        Me.Cbx02 = New System.Windows.Forms.ComboBox()
        Me.Grp01 = New System.Windows.Forms.GroupBox()
        Me.BtnDef01 = New System.Windows.Forms.Button()
        Me.BtnOrig01 = New System.Windows.Forms.Button()
        Me.Txt01 = New System.Windows.Forms.TextBox()
        Me.Lblb01 = New System.Windows.Forms.Label()
        Me.Lbla01 = New System.Windows.Forms.Label()
        Me.Cbx01 = New System.Windows.Forms.ComboBox()
        Me.t2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Grp04 = New System.Windows.Forms.GroupBox()
        Me.BtnDef04 = New System.Windows.Forms.Button()
        Me.BtnOrig04 = New System.Windows.Forms.Button()
        Me.Txt04 = New System.Windows.Forms.TextBox()
        Me.Lblb04 = New System.Windows.Forms.Label()
        Me.Lbla04 = New System.Windows.Forms.Label()
        Me.Cbx04 = New System.Windows.Forms.ComboBox()
        Me.Grp03 = New System.Windows.Forms.GroupBox()
        Me.BtnDef03 = New System.Windows.Forms.Button()
        Me.BtnOrig03 = New System.Windows.Forms.Button()
        Me.Txt03 = New System.Windows.Forms.TextBox()
        Me.Lblb03 = New System.Windows.Forms.Label()
        Me.Lbla03 = New System.Windows.Forms.Label()
        Me.Cbx03 = New System.Windows.Forms.ComboBox()
        Me.t3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Grp06 = New System.Windows.Forms.GroupBox()
        Me.BtnDef06 = New System.Windows.Forms.Button()
        Me.BtnOrig06 = New System.Windows.Forms.Button()
        Me.Txt06 = New System.Windows.Forms.TextBox()
        Me.Lblb06 = New System.Windows.Forms.Label()
        Me.Lbla06 = New System.Windows.Forms.Label()
        Me.Cbx06 = New System.Windows.Forms.ComboBox()
        Me.Grp05 = New System.Windows.Forms.GroupBox()
        Me.BtnDef05 = New System.Windows.Forms.Button()
        Me.BtnOrig05 = New System.Windows.Forms.Button()
        Me.Txt05 = New System.Windows.Forms.TextBox()
        Me.Lblb05 = New System.Windows.Forms.Label()
        Me.Lbla05 = New System.Windows.Forms.Label()
        Me.Cbx05 = New System.Windows.Forms.ComboBox()
        Me.t4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Grp08 = New System.Windows.Forms.GroupBox()
        Me.BtnDef08 = New System.Windows.Forms.Button()
        Me.BtnOrig08 = New System.Windows.Forms.Button()
        Me.Txt08 = New System.Windows.Forms.TextBox()
        Me.Lblb08 = New System.Windows.Forms.Label()
        Me.Lbla08 = New System.Windows.Forms.Label()
        Me.Cbx08 = New System.Windows.Forms.ComboBox()
        Me.Grp07 = New System.Windows.Forms.GroupBox()
        Me.BtnDef07 = New System.Windows.Forms.Button()
        Me.BtnOrig07 = New System.Windows.Forms.Button()
        Me.Txt07 = New System.Windows.Forms.TextBox()
        Me.Lblb07 = New System.Windows.Forms.Label()
        Me.Lbla07 = New System.Windows.Forms.Label()
        Me.Cbx07 = New System.Windows.Forms.ComboBox()
        Me.t5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Grp11 = New System.Windows.Forms.GroupBox()
        Me.BtnDef11 = New System.Windows.Forms.Button()
        Me.BtnOrig11 = New System.Windows.Forms.Button()
        Me.Txt11 = New System.Windows.Forms.TextBox()
        Me.Lblb11 = New System.Windows.Forms.Label()
        Me.Lbla11 = New System.Windows.Forms.Label()
        Me.Cbx11 = New System.Windows.Forms.ComboBox()
        Me.Grp10 = New System.Windows.Forms.GroupBox()
        Me.BtnDef10 = New System.Windows.Forms.Button()
        Me.BtnOrig10 = New System.Windows.Forms.Button()
        Me.Txt10 = New System.Windows.Forms.TextBox()
        Me.Lblb10 = New System.Windows.Forms.Label()
        Me.Lbla10 = New System.Windows.Forms.Label()
        Me.Cbx10 = New System.Windows.Forms.ComboBox()
        Me.Grp09 = New System.Windows.Forms.GroupBox()
        Me.BtnDef09 = New System.Windows.Forms.Button()
        Me.BtnOrig09 = New System.Windows.Forms.Button()
        Me.Txt09 = New System.Windows.Forms.TextBox()
        Me.Lblb09 = New System.Windows.Forms.Label()
        Me.Lbla09 = New System.Windows.Forms.Label()
        Me.Cbx09 = New System.Windows.Forms.ComboBox()
        Me.t6 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Grp13 = New System.Windows.Forms.GroupBox()
        Me.BtnDef13 = New System.Windows.Forms.Button()
        Me.BtnOrig13 = New System.Windows.Forms.Button()
        Me.Txt13 = New System.Windows.Forms.TextBox()
        Me.Lblb13 = New System.Windows.Forms.Label()
        Me.Lbla13 = New System.Windows.Forms.Label()
        Me.Cbx13 = New System.Windows.Forms.ComboBox()
        Me.Grp12 = New System.Windows.Forms.GroupBox()
        Me.BtnDef12 = New System.Windows.Forms.Button()
        Me.BtnOrig12 = New System.Windows.Forms.Button()
        Me.Txt12 = New System.Windows.Forms.TextBox()
        Me.Lblb12 = New System.Windows.Forms.Label()
        Me.Lbla12 = New System.Windows.Forms.Label()
        Me.Cbx12 = New System.Windows.Forms.ComboBox()
        Me.TabControl1.SuspendLayout()
        Me.t1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Grp02.SuspendLayout()
        Me.Grp01.SuspendLayout()
        Me.t2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Grp04.SuspendLayout()
        Me.Grp03.SuspendLayout()
        Me.t3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Grp06.SuspendLayout()
        Me.Grp05.SuspendLayout()
        Me.t4.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Grp08.SuspendLayout()
        Me.Grp07.SuspendLayout()
        Me.t5.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Grp11.SuspendLayout()
        Me.Grp10.SuspendLayout()
        Me.Grp09.SuspendLayout()
        Me.t6.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Grp13.SuspendLayout()
        Me.Grp12.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnOk
        '
        Me.BtnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOk.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnOk.Image = My.Resources.Resources.ok
        Me.BtnOk.Location = New System.Drawing.Point(0, 282)
        Me.BtnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(655, 43)
        Me.BtnOk.TabIndex = 0
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.t1)
        Me.TabControl1.Controls.Add(Me.t2)
        Me.TabControl1.Controls.Add(Me.t3)
        Me.TabControl1.Controls.Add(Me.t4)
        Me.TabControl1.Controls.Add(Me.t5)
        Me.TabControl1.Controls.Add(Me.t6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(655, 282)
        Me.TabControl1.TabIndex = 1
        '
        't1
        '
        Me.t1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.t1.Controls.Add(Me.TableLayoutPanel1)
        Me.t1.Location = New System.Drawing.Point(4, 25)
        Me.t1.Name = "t1"
        Me.t1.Padding = New System.Windows.Forms.Padding(3)
        Me.t1.Size = New System.Drawing.Size(647, 253)
        Me.t1.TabIndex = 0
        Me.t1.Text = "Learning"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Grp02, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Grp01, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(641, 247)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Grp02
        '
        Me.Grp02.Controls.Add(Me.BtnDef02)
        Me.Grp02.Controls.Add(Me.BtnOrig02)
        Me.Grp02.Controls.Add(Me.Txt02)
        Me.Grp02.Controls.Add(Me.Lblb02)
        Me.Grp02.Controls.Add(Me.Lbla02)
        Me.Grp02.Controls.Add(Me.Cbx02)
        Me.Grp02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp02.Location = New System.Drawing.Point(323, 3)
        Me.Grp02.Name = "Grp02"
        Me.Grp02.Size = New System.Drawing.Size(315, 241)
        Me.Grp02.TabIndex = 1
        Me.Grp02.TabStop = False
        Me.Grp02.Text = ".02 Organising tasks"
        '
        'BtnDef02
        '
        Me.BtnDef02.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef02.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef02.Name = "BtnDef02"
        Me.BtnDef02.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef02.TabIndex = 11
        Me.BtnDef02.Text = "Default"
        Me.BtnDef02.UseVisualStyleBackColor = False
        '
        'BtnOrig02
        '
        Me.BtnOrig02.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig02.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig02.Name = "BtnOrig02"
        Me.BtnOrig02.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig02.TabIndex = 10
        Me.BtnOrig02.Text = "Original"
        Me.BtnOrig02.UseVisualStyleBackColor = False
        '
        'Txt02
        '
        Me.Txt02.BackColor = System.Drawing.SystemColors.Window
        Me.Txt02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt02.Location = New System.Drawing.Point(23, 90)
        Me.Txt02.Multiline = True
        Me.Txt02.Name = "Txt02"
        Me.Txt02.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt02.Size = New System.Drawing.Size(267, 98)
        Me.Txt02.TabIndex = 9
        '
        'Lblb02
        '
        Me.Lblb02.AutoSize = True
        Me.Lblb02.Location = New System.Drawing.Point(31, 70)
        Me.Lblb02.Name = "Lblb02"
        Me.Lblb02.Size = New System.Drawing.Size(46, 16)
        Me.Lblb02.TabIndex = 8
        Me.Lblb02.Text = "Notes:"
        '
        'Lbla02
        '
        Me.Lbla02.AutoSize = True
        Me.Lbla02.Location = New System.Drawing.Point(32, 23)
        Me.Lbla02.Name = "Lbla02"
        Me.Lbla02.Size = New System.Drawing.Size(43, 16)
        Me.Lbla02.TabIndex = 2
        Me.Lbla02.Text = "Level:"
        '
        'Cbx02
        '
        Me.Cbx02.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx02.FormattingEnabled = True
        Me.Cbx02.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx02.Location = New System.Drawing.Point(24, 42)
        Me.Cbx02.Name = "Cbx02"
        Me.Cbx02.Size = New System.Drawing.Size(267, 24)
        Me.Cbx02.TabIndex = 1
        '
        'Grp01
        '
        Me.Grp01.Controls.Add(Me.BtnDef01)
        Me.Grp01.Controls.Add(Me.BtnOrig01)
        Me.Grp01.Controls.Add(Me.Txt01)
        Me.Grp01.Controls.Add(Me.Lblb01)
        Me.Grp01.Controls.Add(Me.Lbla01)
        Me.Grp01.Controls.Add(Me.Cbx01)
        Me.Grp01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp01.Location = New System.Drawing.Point(3, 3)
        Me.Grp01.Name = "Grp01"
        Me.Grp01.Size = New System.Drawing.Size(314, 241)
        Me.Grp01.TabIndex = 0
        Me.Grp01.TabStop = False
        Me.Grp01.Text = ".01 Planning goals"
        '
        'BtnDef01
        '
        Me.BtnDef01.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef01.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef01.Name = "BtnDef01"
        Me.BtnDef01.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef01.TabIndex = 7
        Me.BtnDef01.Text = "Default"
        Me.BtnDef01.UseVisualStyleBackColor = False
        '
        'BtnOrig01
        '
        Me.BtnOrig01.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig01.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig01.Name = "BtnOrig01"
        Me.BtnOrig01.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig01.TabIndex = 6
        Me.BtnOrig01.Text = "Original"
        Me.BtnOrig01.UseVisualStyleBackColor = False
        '
        'Txt01
        '
        Me.Txt01.BackColor = System.Drawing.SystemColors.Window
        Me.Txt01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt01.Location = New System.Drawing.Point(23, 90)
        Me.Txt01.Multiline = True
        Me.Txt01.Name = "Txt01"
        Me.Txt01.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt01.Size = New System.Drawing.Size(267, 98)
        Me.Txt01.TabIndex = 5
        '
        'Lblb01
        '
        Me.Lblb01.AutoSize = True
        Me.Lblb01.Location = New System.Drawing.Point(31, 70)
        Me.Lblb01.Name = "Lblb01"
        Me.Lblb01.Size = New System.Drawing.Size(46, 16)
        Me.Lblb01.TabIndex = 4
        Me.Lblb01.Text = "Notes:"
        '
        'Lbla01
        '
        Me.Lbla01.AutoSize = True
        Me.Lbla01.Location = New System.Drawing.Point(32, 23)
        Me.Lbla01.Name = "Lbla01"
        Me.Lbla01.Size = New System.Drawing.Size(43, 16)
        Me.Lbla01.TabIndex = 1
        Me.Lbla01.Text = "Level:"
        '
        'Cbx01
        '
        Me.Cbx01.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx01.FormattingEnabled = True
        Me.Cbx01.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx01.Location = New System.Drawing.Point(24, 42)
        Me.Cbx01.Name = "Cbx01"
        Me.Cbx01.Size = New System.Drawing.Size(267, 24)
        Me.Cbx01.TabIndex = 0
        '
        't2
        '
        Me.t2.Controls.Add(Me.TableLayoutPanel2)
        Me.t2.Location = New System.Drawing.Point(4, 25)
        Me.t2.Name = "t2"
        Me.t2.Padding = New System.Windows.Forms.Padding(3)
        Me.t2.Size = New System.Drawing.Size(647, 253)
        Me.t2.TabIndex = 1
        Me.t2.Text = "Reading"
        Me.t2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Grp04, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Grp03, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(641, 247)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Grp04
        '
        Me.Grp04.Controls.Add(Me.BtnDef04)
        Me.Grp04.Controls.Add(Me.BtnOrig04)
        Me.Grp04.Controls.Add(Me.Txt04)
        Me.Grp04.Controls.Add(Me.Lblb04)
        Me.Grp04.Controls.Add(Me.Lbla04)
        Me.Grp04.Controls.Add(Me.Cbx04)
        Me.Grp04.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp04.Location = New System.Drawing.Point(323, 3)
        Me.Grp04.Name = "Grp04"
        Me.Grp04.Size = New System.Drawing.Size(315, 241)
        Me.Grp04.TabIndex = 2
        Me.Grp04.TabStop = False
        Me.Grp04.Text = ".04 Reading strategies"
        '
        'BtnDef04
        '
        Me.BtnDef04.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef04.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef04.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef04.Name = "BtnDef04"
        Me.BtnDef04.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef04.TabIndex = 11
        Me.BtnDef04.Text = "Default"
        Me.BtnDef04.UseVisualStyleBackColor = False
        '
        'BtnOrig04
        '
        Me.BtnOrig04.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig04.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig04.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig04.Name = "BtnOrig04"
        Me.BtnOrig04.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig04.TabIndex = 10
        Me.BtnOrig04.Text = "Original"
        Me.BtnOrig04.UseVisualStyleBackColor = False
        '
        'Txt04
        '
        Me.Txt04.BackColor = System.Drawing.SystemColors.Window
        Me.Txt04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt04.Location = New System.Drawing.Point(23, 90)
        Me.Txt04.Multiline = True
        Me.Txt04.Name = "Txt04"
        Me.Txt04.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt04.Size = New System.Drawing.Size(267, 98)
        Me.Txt04.TabIndex = 9
        '
        'Lblb04
        '
        Me.Lblb04.AutoSize = True
        Me.Lblb04.Location = New System.Drawing.Point(31, 70)
        Me.Lblb04.Name = "Lblb04"
        Me.Lblb04.Size = New System.Drawing.Size(46, 16)
        Me.Lblb04.TabIndex = 8
        Me.Lblb04.Text = "Notes:"
        '
        'Lbla04
        '
        Me.Lbla04.AutoSize = True
        Me.Lbla04.Location = New System.Drawing.Point(32, 23)
        Me.Lbla04.Name = "Lbla04"
        Me.Lbla04.Size = New System.Drawing.Size(43, 16)
        Me.Lbla04.TabIndex = 2
        Me.Lbla04.Text = "Level:"
        '
        'Cbx04
        '
        Me.Cbx04.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx04.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx04.FormattingEnabled = True
        Me.Cbx04.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx04.Location = New System.Drawing.Point(24, 42)
        Me.Cbx04.Name = "Cbx04"
        Me.Cbx04.Size = New System.Drawing.Size(267, 24)
        Me.Cbx04.TabIndex = 1
        '
        'Grp03
        '
        Me.Grp03.Controls.Add(Me.BtnDef03)
        Me.Grp03.Controls.Add(Me.BtnOrig03)
        Me.Grp03.Controls.Add(Me.Txt03)
        Me.Grp03.Controls.Add(Me.Lblb03)
        Me.Grp03.Controls.Add(Me.Lbla03)
        Me.Grp03.Controls.Add(Me.Cbx03)
        Me.Grp03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp03.Location = New System.Drawing.Point(3, 3)
        Me.Grp03.Name = "Grp03"
        Me.Grp03.Size = New System.Drawing.Size(314, 241)
        Me.Grp03.TabIndex = 1
        Me.Grp03.TabStop = False
        Me.Grp03.Text = ".03 Audience and purpose"
        '
        'BtnDef03
        '
        Me.BtnDef03.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef03.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef03.Name = "BtnDef03"
        Me.BtnDef03.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef03.TabIndex = 11
        Me.BtnDef03.Text = "Default"
        Me.BtnDef03.UseVisualStyleBackColor = False
        '
        'BtnOrig03
        '
        Me.BtnOrig03.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig03.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig03.Name = "BtnOrig03"
        Me.BtnOrig03.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig03.TabIndex = 10
        Me.BtnOrig03.Text = "Original"
        Me.BtnOrig03.UseVisualStyleBackColor = False
        '
        'Txt03
        '
        Me.Txt03.BackColor = System.Drawing.SystemColors.Window
        Me.Txt03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt03.Location = New System.Drawing.Point(23, 90)
        Me.Txt03.Multiline = True
        Me.Txt03.Name = "Txt03"
        Me.Txt03.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt03.Size = New System.Drawing.Size(267, 98)
        Me.Txt03.TabIndex = 9
        '
        'Lblb03
        '
        Me.Lblb03.AutoSize = True
        Me.Lblb03.Location = New System.Drawing.Point(31, 70)
        Me.Lblb03.Name = "Lblb03"
        Me.Lblb03.Size = New System.Drawing.Size(46, 16)
        Me.Lblb03.TabIndex = 8
        Me.Lblb03.Text = "Notes:"
        '
        'Lbla03
        '
        Me.Lbla03.AutoSize = True
        Me.Lbla03.Location = New System.Drawing.Point(32, 23)
        Me.Lbla03.Name = "Lbla03"
        Me.Lbla03.Size = New System.Drawing.Size(43, 16)
        Me.Lbla03.TabIndex = 2
        Me.Lbla03.Text = "Level:"
        '
        'Cbx03
        '
        Me.Cbx03.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx03.FormattingEnabled = True
        Me.Cbx03.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx03.Location = New System.Drawing.Point(24, 42)
        Me.Cbx03.Name = "Cbx03"
        Me.Cbx03.Size = New System.Drawing.Size(267, 24)
        Me.Cbx03.TabIndex = 1
        '
        't3
        '
        Me.t3.Controls.Add(Me.TableLayoutPanel3)
        Me.t3.Location = New System.Drawing.Point(4, 25)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(647, 253)
        Me.t3.TabIndex = 2
        Me.t3.Text = "Writing"
        Me.t3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Grp06, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Grp05, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(647, 253)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'Grp06
        '
        Me.Grp06.Controls.Add(Me.BtnDef06)
        Me.Grp06.Controls.Add(Me.BtnOrig06)
        Me.Grp06.Controls.Add(Me.Txt06)
        Me.Grp06.Controls.Add(Me.Lblb06)
        Me.Grp06.Controls.Add(Me.Lbla06)
        Me.Grp06.Controls.Add(Me.Cbx06)
        Me.Grp06.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp06.Location = New System.Drawing.Point(326, 3)
        Me.Grp06.Name = "Grp06"
        Me.Grp06.Size = New System.Drawing.Size(318, 247)
        Me.Grp06.TabIndex = 2
        Me.Grp06.TabStop = False
        Me.Grp06.Text = ".06 Mechanics of writing"
        '
        'BtnDef06
        '
        Me.BtnDef06.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef06.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef06.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef06.Name = "BtnDef06"
        Me.BtnDef06.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef06.TabIndex = 11
        Me.BtnDef06.Text = "Default"
        Me.BtnDef06.UseVisualStyleBackColor = False
        '
        'BtnOrig06
        '
        Me.BtnOrig06.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig06.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig06.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig06.Name = "BtnOrig06"
        Me.BtnOrig06.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig06.TabIndex = 10
        Me.BtnOrig06.Text = "Original"
        Me.BtnOrig06.UseVisualStyleBackColor = False
        '
        'Txt06
        '
        Me.Txt06.BackColor = System.Drawing.SystemColors.Window
        Me.Txt06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt06.Location = New System.Drawing.Point(23, 90)
        Me.Txt06.Multiline = True
        Me.Txt06.Name = "Txt06"
        Me.Txt06.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt06.Size = New System.Drawing.Size(267, 98)
        Me.Txt06.TabIndex = 9
        '
        'Lblb06
        '
        Me.Lblb06.AutoSize = True
        Me.Lblb06.Location = New System.Drawing.Point(31, 70)
        Me.Lblb06.Name = "Lblb06"
        Me.Lblb06.Size = New System.Drawing.Size(46, 16)
        Me.Lblb06.TabIndex = 8
        Me.Lblb06.Text = "Notes:"
        '
        'Lbla06
        '
        Me.Lbla06.AutoSize = True
        Me.Lbla06.Location = New System.Drawing.Point(32, 23)
        Me.Lbla06.Name = "Lbla06"
        Me.Lbla06.Size = New System.Drawing.Size(43, 16)
        Me.Lbla06.TabIndex = 2
        Me.Lbla06.Text = "Level:"
        '
        'Cbx06
        '
        Me.Cbx06.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx06.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx06.FormattingEnabled = True
        Me.Cbx06.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx06.Location = New System.Drawing.Point(24, 42)
        Me.Cbx06.Name = "Cbx06"
        Me.Cbx06.Size = New System.Drawing.Size(267, 24)
        Me.Cbx06.TabIndex = 1
        '
        'Grp05
        '
        Me.Grp05.Controls.Add(Me.BtnDef05)
        Me.Grp05.Controls.Add(Me.BtnOrig05)
        Me.Grp05.Controls.Add(Me.Txt05)
        Me.Grp05.Controls.Add(Me.Lblb05)
        Me.Grp05.Controls.Add(Me.Lbla05)
        Me.Grp05.Controls.Add(Me.Cbx05)
        Me.Grp05.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp05.Location = New System.Drawing.Point(3, 3)
        Me.Grp05.Name = "Grp05"
        Me.Grp05.Size = New System.Drawing.Size(317, 247)
        Me.Grp05.TabIndex = 1
        Me.Grp05.TabStop = False
        Me.Grp05.Text = ".05 Audience and purpose"
        '
        'BtnDef05
        '
        Me.BtnDef05.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef05.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef05.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef05.Name = "BtnDef05"
        Me.BtnDef05.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef05.TabIndex = 11
        Me.BtnDef05.Text = "Default"
        Me.BtnDef05.UseVisualStyleBackColor = False
        '
        'BtnOrig05
        '
        Me.BtnOrig05.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig05.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig05.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig05.Name = "BtnOrig05"
        Me.BtnOrig05.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig05.TabIndex = 10
        Me.BtnOrig05.Text = "Original"
        Me.BtnOrig05.UseVisualStyleBackColor = False
        '
        'Txt05
        '
        Me.Txt05.BackColor = System.Drawing.SystemColors.Window
        Me.Txt05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt05.Location = New System.Drawing.Point(23, 90)
        Me.Txt05.Multiline = True
        Me.Txt05.Name = "Txt05"
        Me.Txt05.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt05.Size = New System.Drawing.Size(267, 98)
        Me.Txt05.TabIndex = 9
        '
        'Lblb05
        '
        Me.Lblb05.AutoSize = True
        Me.Lblb05.Location = New System.Drawing.Point(31, 70)
        Me.Lblb05.Name = "Lblb05"
        Me.Lblb05.Size = New System.Drawing.Size(46, 16)
        Me.Lblb05.TabIndex = 8
        Me.Lblb05.Text = "Notes:"
        '
        'Lbla05
        '
        Me.Lbla05.AutoSize = True
        Me.Lbla05.Location = New System.Drawing.Point(32, 23)
        Me.Lbla05.Name = "Lbla05"
        Me.Lbla05.Size = New System.Drawing.Size(43, 16)
        Me.Lbla05.TabIndex = 2
        Me.Lbla05.Text = "Level:"
        '
        'Cbx05
        '
        Me.Cbx05.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx05.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx05.FormattingEnabled = True
        Me.Cbx05.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx05.Location = New System.Drawing.Point(24, 42)
        Me.Cbx05.Name = "Cbx05"
        Me.Cbx05.Size = New System.Drawing.Size(267, 24)
        Me.Cbx05.TabIndex = 1
        '
        't4
        '
        Me.t4.Controls.Add(Me.TableLayoutPanel4)
        Me.t4.Location = New System.Drawing.Point(4, 25)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(647, 253)
        Me.t4.TabIndex = 3
        Me.t4.Text = "Oral Communication"
        Me.t4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Grp08, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Grp07, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(647, 253)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'Grp08
        '
        Me.Grp08.Controls.Add(Me.BtnDef08)
        Me.Grp08.Controls.Add(Me.BtnOrig08)
        Me.Grp08.Controls.Add(Me.Txt08)
        Me.Grp08.Controls.Add(Me.Lblb08)
        Me.Grp08.Controls.Add(Me.Lbla08)
        Me.Grp08.Controls.Add(Me.Cbx08)
        Me.Grp08.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp08.Location = New System.Drawing.Point(326, 3)
        Me.Grp08.Name = "Grp08"
        Me.Grp08.Size = New System.Drawing.Size(318, 247)
        Me.Grp08.TabIndex = 2
        Me.Grp08.TabStop = False
        Me.Grp08.Text = ".08 Listening"
        '
        'BtnDef08
        '
        Me.BtnDef08.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef08.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef08.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef08.Name = "BtnDef08"
        Me.BtnDef08.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef08.TabIndex = 11
        Me.BtnDef08.Text = "Default"
        Me.BtnDef08.UseVisualStyleBackColor = False
        '
        'BtnOrig08
        '
        Me.BtnOrig08.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig08.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig08.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig08.Name = "BtnOrig08"
        Me.BtnOrig08.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig08.TabIndex = 10
        Me.BtnOrig08.Text = "Original"
        Me.BtnOrig08.UseVisualStyleBackColor = False
        '
        'Txt08
        '
        Me.Txt08.BackColor = System.Drawing.SystemColors.Window
        Me.Txt08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt08.Location = New System.Drawing.Point(23, 90)
        Me.Txt08.Multiline = True
        Me.Txt08.Name = "Txt08"
        Me.Txt08.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt08.Size = New System.Drawing.Size(267, 98)
        Me.Txt08.TabIndex = 9
        '
        'Lblb08
        '
        Me.Lblb08.AutoSize = True
        Me.Lblb08.Location = New System.Drawing.Point(31, 70)
        Me.Lblb08.Name = "Lblb08"
        Me.Lblb08.Size = New System.Drawing.Size(46, 16)
        Me.Lblb08.TabIndex = 8
        Me.Lblb08.Text = "Notes:"
        '
        'Lbla08
        '
        Me.Lbla08.AutoSize = True
        Me.Lbla08.Location = New System.Drawing.Point(32, 23)
        Me.Lbla08.Name = "Lbla08"
        Me.Lbla08.Size = New System.Drawing.Size(43, 16)
        Me.Lbla08.TabIndex = 2
        Me.Lbla08.Text = "Level:"
        '
        'Cbx08
        '
        Me.Cbx08.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx08.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx08.FormattingEnabled = True
        Me.Cbx08.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx08.Location = New System.Drawing.Point(24, 42)
        Me.Cbx08.Name = "Cbx08"
        Me.Cbx08.Size = New System.Drawing.Size(267, 24)
        Me.Cbx08.TabIndex = 1
        '
        'Grp07
        '
        Me.Grp07.Controls.Add(Me.BtnDef07)
        Me.Grp07.Controls.Add(Me.BtnOrig07)
        Me.Grp07.Controls.Add(Me.Txt07)
        Me.Grp07.Controls.Add(Me.Lblb07)
        Me.Grp07.Controls.Add(Me.Lbla07)
        Me.Grp07.Controls.Add(Me.Cbx07)
        Me.Grp07.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp07.Location = New System.Drawing.Point(3, 3)
        Me.Grp07.Name = "Grp07"
        Me.Grp07.Size = New System.Drawing.Size(317, 247)
        Me.Grp07.TabIndex = 1
        Me.Grp07.TabStop = False
        Me.Grp07.Text = ".07 Speaking"
        '
        'BtnDef07
        '
        Me.BtnDef07.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef07.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef07.Name = "BtnDef07"
        Me.BtnDef07.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef07.TabIndex = 11
        Me.BtnDef07.Text = "Default"
        Me.BtnDef07.UseVisualStyleBackColor = False
        '
        'BtnOrig07
        '
        Me.BtnOrig07.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig07.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig07.Name = "BtnOrig07"
        Me.BtnOrig07.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig07.TabIndex = 10
        Me.BtnOrig07.Text = "Original"
        Me.BtnOrig07.UseVisualStyleBackColor = False
        '
        'Txt07
        '
        Me.Txt07.BackColor = System.Drawing.SystemColors.Window
        Me.Txt07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt07.Location = New System.Drawing.Point(23, 90)
        Me.Txt07.Multiline = True
        Me.Txt07.Name = "Txt07"
        Me.Txt07.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt07.Size = New System.Drawing.Size(267, 98)
        Me.Txt07.TabIndex = 9
        '
        'Lblb07
        '
        Me.Lblb07.AutoSize = True
        Me.Lblb07.Location = New System.Drawing.Point(31, 70)
        Me.Lblb07.Name = "Lblb07"
        Me.Lblb07.Size = New System.Drawing.Size(46, 16)
        Me.Lblb07.TabIndex = 8
        Me.Lblb07.Text = "Notes:"
        '
        'Lbla07
        '
        Me.Lbla07.AutoSize = True
        Me.Lbla07.Location = New System.Drawing.Point(32, 23)
        Me.Lbla07.Name = "Lbla07"
        Me.Lbla07.Size = New System.Drawing.Size(43, 16)
        Me.Lbla07.TabIndex = 2
        Me.Lbla07.Text = "Level:"
        '
        'Cbx07
        '
        Me.Cbx07.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx07.FormattingEnabled = True
        Me.Cbx07.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx07.Location = New System.Drawing.Point(24, 42)
        Me.Cbx07.Name = "Cbx07"
        Me.Cbx07.Size = New System.Drawing.Size(267, 24)
        Me.Cbx07.TabIndex = 1
        '
        't5
        '
        Me.t5.Controls.Add(Me.TableLayoutPanel5)
        Me.t5.Location = New System.Drawing.Point(4, 25)
        Me.t5.Name = "t5"
        Me.t5.Size = New System.Drawing.Size(647, 253)
        Me.t5.TabIndex = 4
        Me.t5.Text = "Numeracy"
        Me.t5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.Controls.Add(Me.Grp11, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Grp10, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Grp09, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(647, 253)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'Grp11
        '
        Me.Grp11.Controls.Add(Me.BtnDef11)
        Me.Grp11.Controls.Add(Me.BtnOrig11)
        Me.Grp11.Controls.Add(Me.Txt11)
        Me.Grp11.Controls.Add(Me.Lblb11)
        Me.Grp11.Controls.Add(Me.Lbla11)
        Me.Grp11.Controls.Add(Me.Cbx11)
        Me.Grp11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp11.Location = New System.Drawing.Point(433, 3)
        Me.Grp11.Name = "Grp11"
        Me.Grp11.Size = New System.Drawing.Size(211, 247)
        Me.Grp11.TabIndex = 3
        Me.Grp11.TabStop = False
        Me.Grp11.Text = ".11 Communicating maths"
        '
        'BtnDef11
        '
        Me.BtnDef11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef11.Location = New System.Drawing.Point(111, 202)
        Me.BtnDef11.Name = "BtnDef11"
        Me.BtnDef11.Size = New System.Drawing.Size(77, 30)
        Me.BtnDef11.TabIndex = 15
        Me.BtnDef11.Text = "Default"
        Me.BtnDef11.UseVisualStyleBackColor = False
        '
        'BtnOrig11
        '
        Me.BtnOrig11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig11.Location = New System.Drawing.Point(17, 202)
        Me.BtnOrig11.Name = "BtnOrig11"
        Me.BtnOrig11.Size = New System.Drawing.Size(84, 30)
        Me.BtnOrig11.TabIndex = 14
        Me.BtnOrig11.Text = "Original"
        Me.BtnOrig11.UseVisualStyleBackColor = False
        '
        'Txt11
        '
        Me.Txt11.BackColor = System.Drawing.SystemColors.Window
        Me.Txt11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt11.Location = New System.Drawing.Point(17, 98)
        Me.Txt11.Multiline = True
        Me.Txt11.Name = "Txt11"
        Me.Txt11.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt11.Size = New System.Drawing.Size(171, 98)
        Me.Txt11.TabIndex = 13
        '
        'Lblb11
        '
        Me.Lblb11.AutoSize = True
        Me.Lblb11.Location = New System.Drawing.Point(29, 78)
        Me.Lblb11.Name = "Lblb11"
        Me.Lblb11.Size = New System.Drawing.Size(46, 16)
        Me.Lblb11.TabIndex = 12
        Me.Lblb11.Text = "Notes:"
        '
        'Lbla11
        '
        Me.Lbla11.AutoSize = True
        Me.Lbla11.Location = New System.Drawing.Point(32, 23)
        Me.Lbla11.Name = "Lbla11"
        Me.Lbla11.Size = New System.Drawing.Size(43, 16)
        Me.Lbla11.TabIndex = 3
        Me.Lbla11.Text = "Level:"
        '
        'Cbx11
        '
        Me.Cbx11.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx11.FormattingEnabled = True
        Me.Cbx11.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx11.Location = New System.Drawing.Point(19, 42)
        Me.Cbx11.Name = "Cbx11"
        Me.Cbx11.Size = New System.Drawing.Size(169, 24)
        Me.Cbx11.TabIndex = 2
        '
        'Grp10
        '
        Me.Grp10.Controls.Add(Me.BtnDef10)
        Me.Grp10.Controls.Add(Me.BtnOrig10)
        Me.Grp10.Controls.Add(Me.Txt10)
        Me.Grp10.Controls.Add(Me.Lblb10)
        Me.Grp10.Controls.Add(Me.Lbla10)
        Me.Grp10.Controls.Add(Me.Cbx10)
        Me.Grp10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp10.Location = New System.Drawing.Point(218, 3)
        Me.Grp10.Name = "Grp10"
        Me.Grp10.Size = New System.Drawing.Size(209, 247)
        Me.Grp10.TabIndex = 2
        Me.Grp10.TabStop = False
        Me.Grp10.Text = ".10 Problem solving"
        '
        'BtnDef10
        '
        Me.BtnDef10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef10.Location = New System.Drawing.Point(111, 202)
        Me.BtnDef10.Name = "BtnDef10"
        Me.BtnDef10.Size = New System.Drawing.Size(77, 30)
        Me.BtnDef10.TabIndex = 15
        Me.BtnDef10.Text = "Default"
        Me.BtnDef10.UseVisualStyleBackColor = False
        '
        'BtnOrig10
        '
        Me.BtnOrig10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig10.Location = New System.Drawing.Point(17, 202)
        Me.BtnOrig10.Name = "BtnOrig10"
        Me.BtnOrig10.Size = New System.Drawing.Size(84, 30)
        Me.BtnOrig10.TabIndex = 14
        Me.BtnOrig10.Text = "Original"
        Me.BtnOrig10.UseVisualStyleBackColor = False
        '
        'Txt10
        '
        Me.Txt10.BackColor = System.Drawing.SystemColors.Window
        Me.Txt10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt10.Location = New System.Drawing.Point(17, 98)
        Me.Txt10.Multiline = True
        Me.Txt10.Name = "Txt10"
        Me.Txt10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt10.Size = New System.Drawing.Size(171, 98)
        Me.Txt10.TabIndex = 13
        '
        'Lblb10
        '
        Me.Lblb10.AutoSize = True
        Me.Lblb10.Location = New System.Drawing.Point(29, 78)
        Me.Lblb10.Name = "Lblb10"
        Me.Lblb10.Size = New System.Drawing.Size(46, 16)
        Me.Lblb10.TabIndex = 12
        Me.Lblb10.Text = "Notes:"
        '
        'Lbla10
        '
        Me.Lbla10.AutoSize = True
        Me.Lbla10.Location = New System.Drawing.Point(32, 23)
        Me.Lbla10.Name = "Lbla10"
        Me.Lbla10.Size = New System.Drawing.Size(43, 16)
        Me.Lbla10.TabIndex = 3
        Me.Lbla10.Text = "Level:"
        '
        'Cbx10
        '
        Me.Cbx10.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx10.FormattingEnabled = True
        Me.Cbx10.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx10.Location = New System.Drawing.Point(19, 42)
        Me.Cbx10.Name = "Cbx10"
        Me.Cbx10.Size = New System.Drawing.Size(169, 24)
        Me.Cbx10.TabIndex = 2
        '
        'Grp09
        '
        Me.Grp09.Controls.Add(Me.BtnDef09)
        Me.Grp09.Controls.Add(Me.BtnOrig09)
        Me.Grp09.Controls.Add(Me.Txt09)
        Me.Grp09.Controls.Add(Me.Lblb09)
        Me.Grp09.Controls.Add(Me.Lbla09)
        Me.Grp09.Controls.Add(Me.Cbx09)
        Me.Grp09.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp09.Location = New System.Drawing.Point(3, 3)
        Me.Grp09.Name = "Grp09"
        Me.Grp09.Size = New System.Drawing.Size(209, 247)
        Me.Grp09.TabIndex = 1
        Me.Grp09.TabStop = False
        Me.Grp09.Text = ".09 Identifying information"
        '
        'BtnDef09
        '
        Me.BtnDef09.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef09.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef09.Location = New System.Drawing.Point(111, 202)
        Me.BtnDef09.Name = "BtnDef09"
        Me.BtnDef09.Size = New System.Drawing.Size(77, 30)
        Me.BtnDef09.TabIndex = 11
        Me.BtnDef09.Text = "Default"
        Me.BtnDef09.UseVisualStyleBackColor = False
        '
        'BtnOrig09
        '
        Me.BtnOrig09.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig09.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig09.Location = New System.Drawing.Point(17, 202)
        Me.BtnOrig09.Name = "BtnOrig09"
        Me.BtnOrig09.Size = New System.Drawing.Size(84, 30)
        Me.BtnOrig09.TabIndex = 10
        Me.BtnOrig09.Text = "Original"
        Me.BtnOrig09.UseVisualStyleBackColor = False
        '
        'Txt09
        '
        Me.Txt09.BackColor = System.Drawing.SystemColors.Window
        Me.Txt09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt09.Location = New System.Drawing.Point(17, 98)
        Me.Txt09.Multiline = True
        Me.Txt09.Name = "Txt09"
        Me.Txt09.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt09.Size = New System.Drawing.Size(171, 98)
        Me.Txt09.TabIndex = 9
        '
        'Lblb09
        '
        Me.Lblb09.AutoSize = True
        Me.Lblb09.Location = New System.Drawing.Point(29, 78)
        Me.Lblb09.Name = "Lblb09"
        Me.Lblb09.Size = New System.Drawing.Size(46, 16)
        Me.Lblb09.TabIndex = 8
        Me.Lblb09.Text = "Notes:"
        '
        'Lbla09
        '
        Me.Lbla09.AutoSize = True
        Me.Lbla09.Location = New System.Drawing.Point(32, 23)
        Me.Lbla09.Name = "Lbla09"
        Me.Lbla09.Size = New System.Drawing.Size(43, 16)
        Me.Lbla09.TabIndex = 2
        Me.Lbla09.Text = "Level:"
        '
        'Cbx09
        '
        Me.Cbx09.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx09.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx09.FormattingEnabled = True
        Me.Cbx09.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx09.Location = New System.Drawing.Point(19, 42)
        Me.Cbx09.Name = "Cbx09"
        Me.Cbx09.Size = New System.Drawing.Size(169, 24)
        Me.Cbx09.TabIndex = 1
        '
        't6
        '
        Me.t6.Controls.Add(Me.TableLayoutPanel6)
        Me.t6.Location = New System.Drawing.Point(4, 25)
        Me.t6.Name = "t6"
        Me.t6.Size = New System.Drawing.Size(647, 253)
        Me.t6.TabIndex = 5
        Me.t6.Text = "Digital Literacy"
        Me.t6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Grp13, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Grp12, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(647, 253)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Grp13
        '
        Me.Grp13.Controls.Add(Me.BtnDef13)
        Me.Grp13.Controls.Add(Me.BtnOrig13)
        Me.Grp13.Controls.Add(Me.Txt13)
        Me.Grp13.Controls.Add(Me.Lblb13)
        Me.Grp13.Controls.Add(Me.Lbla13)
        Me.Grp13.Controls.Add(Me.Cbx13)
        Me.Grp13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp13.Location = New System.Drawing.Point(326, 3)
        Me.Grp13.Name = "Grp13"
        Me.Grp13.Size = New System.Drawing.Size(318, 247)
        Me.Grp13.TabIndex = 2
        Me.Grp13.TabStop = False
        Me.Grp13.Text = ".13 Application of digital skills"
        '
        'BtnDef13
        '
        Me.BtnDef13.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef13.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef13.Name = "BtnDef13"
        Me.BtnDef13.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef13.TabIndex = 11
        Me.BtnDef13.Text = "Default"
        Me.BtnDef13.UseVisualStyleBackColor = False
        '
        'BtnOrig13
        '
        Me.BtnOrig13.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig13.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig13.Name = "BtnOrig13"
        Me.BtnOrig13.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig13.TabIndex = 10
        Me.BtnOrig13.Text = "Original"
        Me.BtnOrig13.UseVisualStyleBackColor = False
        '
        'Txt13
        '
        Me.Txt13.BackColor = System.Drawing.SystemColors.Window
        Me.Txt13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt13.Location = New System.Drawing.Point(23, 90)
        Me.Txt13.Multiline = True
        Me.Txt13.Name = "Txt13"
        Me.Txt13.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt13.Size = New System.Drawing.Size(267, 98)
        Me.Txt13.TabIndex = 9
        '
        'Lblb13
        '
        Me.Lblb13.AutoSize = True
        Me.Lblb13.Location = New System.Drawing.Point(31, 70)
        Me.Lblb13.Name = "Lblb13"
        Me.Lblb13.Size = New System.Drawing.Size(46, 16)
        Me.Lblb13.TabIndex = 8
        Me.Lblb13.Text = "Notes:"
        '
        'Lbla13
        '
        Me.Lbla13.AutoSize = True
        Me.Lbla13.Location = New System.Drawing.Point(32, 23)
        Me.Lbla13.Name = "Lbla13"
        Me.Lbla13.Size = New System.Drawing.Size(43, 16)
        Me.Lbla13.TabIndex = 2
        Me.Lbla13.Text = "Level:"
        '
        'Cbx13
        '
        Me.Cbx13.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx13.FormattingEnabled = True
        Me.Cbx13.Items.AddRange(New Object() {"Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx13.Location = New System.Drawing.Point(24, 42)
        Me.Cbx13.Name = "Cbx13"
        Me.Cbx13.Size = New System.Drawing.Size(267, 24)
        Me.Cbx13.TabIndex = 1
        '
        'Grp12
        '
        Me.Grp12.Controls.Add(Me.BtnDef12)
        Me.Grp12.Controls.Add(Me.BtnOrig12)
        Me.Grp12.Controls.Add(Me.Txt12)
        Me.Grp12.Controls.Add(Me.Lblb12)
        Me.Grp12.Controls.Add(Me.Lbla12)
        Me.Grp12.Controls.Add(Me.Cbx12)
        Me.Grp12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp12.Location = New System.Drawing.Point(3, 3)
        Me.Grp12.Name = "Grp12"
        Me.Grp12.Size = New System.Drawing.Size(317, 247)
        Me.Grp12.TabIndex = 1
        Me.Grp12.TabStop = False
        Me.Grp12.Text = ".12 Awareness as digital learner"
        '
        'BtnDef12
        '
        Me.BtnDef12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDef12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDef12.Location = New System.Drawing.Point(161, 194)
        Me.BtnDef12.Name = "BtnDef12"
        Me.BtnDef12.Size = New System.Drawing.Size(110, 30)
        Me.BtnDef12.TabIndex = 11
        Me.BtnDef12.Text = "Default"
        Me.BtnDef12.UseVisualStyleBackColor = False
        '
        'BtnOrig12
        '
        Me.BtnOrig12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnOrig12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOrig12.Location = New System.Drawing.Point(34, 194)
        Me.BtnOrig12.Name = "BtnOrig12"
        Me.BtnOrig12.Size = New System.Drawing.Size(110, 30)
        Me.BtnOrig12.TabIndex = 10
        Me.BtnOrig12.Text = "Original"
        Me.BtnOrig12.UseVisualStyleBackColor = False
        '
        'Txt12
        '
        Me.Txt12.BackColor = System.Drawing.SystemColors.Window
        Me.Txt12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt12.Location = New System.Drawing.Point(23, 90)
        Me.Txt12.Multiline = True
        Me.Txt12.Name = "Txt12"
        Me.Txt12.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt12.Size = New System.Drawing.Size(267, 98)
        Me.Txt12.TabIndex = 9
        '
        'Lblb12
        '
        Me.Lblb12.AutoSize = True
        Me.Lblb12.Location = New System.Drawing.Point(31, 70)
        Me.Lblb12.Name = "Lblb12"
        Me.Lblb12.Size = New System.Drawing.Size(46, 16)
        Me.Lblb12.TabIndex = 8
        Me.Lblb12.Text = "Notes:"
        '
        'Lbla12
        '
        Me.Lbla12.AutoSize = True
        Me.Lbla12.Location = New System.Drawing.Point(32, 23)
        Me.Lbla12.Name = "Lbla12"
        Me.Lbla12.Size = New System.Drawing.Size(43, 16)
        Me.Lbla12.TabIndex = 2
        Me.Lbla12.Text = "Level:"
        '
        'Cbx12
        '
        Me.Cbx12.BackColor = System.Drawing.SystemColors.Window
        Me.Cbx12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbx12.FormattingEnabled = True
        Me.Cbx12.Items.AddRange(New Object() {"Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None", "Not assessed"})
        Me.Cbx12.Location = New System.Drawing.Point(24, 42)
        Me.Cbx12.Name = "Cbx12"
        Me.Cbx12.Size = New System.Drawing.Size(267, 24)
        Me.Cbx12.TabIndex = 1
        '
        'Adjustments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(655, 325)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BtnOk)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Adjustments"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reasonable adjustments"
        Me.TabControl1.ResumeLayout(False)
        Me.t1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Grp02.ResumeLayout(False)
        Me.Grp02.PerformLayout()
        Me.Grp01.ResumeLayout(False)
        Me.Grp01.PerformLayout()
        Me.t2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Grp04.ResumeLayout(False)
        Me.Grp04.PerformLayout()
        Me.Grp03.ResumeLayout(False)
        Me.Grp03.PerformLayout()
        Me.t3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Grp06.ResumeLayout(False)
        Me.Grp06.PerformLayout()
        Me.Grp05.ResumeLayout(False)
        Me.Grp05.PerformLayout()
        Me.t4.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Grp08.ResumeLayout(False)
        Me.Grp08.PerformLayout()
        Me.Grp07.ResumeLayout(False)
        Me.Grp07.PerformLayout()
        Me.t5.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Grp11.ResumeLayout(False)
        Me.Grp11.PerformLayout()
        Me.Grp10.ResumeLayout(False)
        Me.Grp10.PerformLayout()
        Me.Grp09.ResumeLayout(False)
        Me.Grp09.PerformLayout()
        Me.t6.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Grp13.ResumeLayout(False)
        Me.Grp13.PerformLayout()
        Me.Grp12.ResumeLayout(False)
        Me.Grp12.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnOk As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents t1 As TabPage
    Friend WithEvents t2 As TabPage
    Friend WithEvents t3 As TabPage
    Friend WithEvents t4 As TabPage
    Friend WithEvents t5 As TabPage
    Friend WithEvents t6 As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Grp02 As GroupBox
    Friend WithEvents Grp01 As GroupBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Grp04 As GroupBox
    Friend WithEvents Grp03 As GroupBox
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Grp06 As GroupBox
    Friend WithEvents Grp05 As GroupBox
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Grp08 As GroupBox
    Friend WithEvents Grp07 As GroupBox
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Grp11 As GroupBox
    Friend WithEvents Grp10 As GroupBox
    Friend WithEvents Grp09 As GroupBox
    Friend WithEvents BtnDef02 As Button
    Friend WithEvents BtnOrig02 As Button
    Friend WithEvents Txt02 As TextBox
    Friend WithEvents Lblb02 As Label
    Friend WithEvents Lbla02 As Label
    Friend WithEvents Cbx02 As ComboBox
    Friend WithEvents BtnDef01 As Button
    Friend WithEvents BtnOrig01 As Button
    Friend WithEvents Txt01 As TextBox
    Friend WithEvents Lblb01 As Label
    Friend WithEvents Lbla01 As Label
    Friend WithEvents Cbx01 As ComboBox
    Friend WithEvents BtnDef04 As Button
    Friend WithEvents BtnOrig04 As Button
    Friend WithEvents Txt04 As TextBox
    Friend WithEvents Lblb04 As Label
    Friend WithEvents Lbla04 As Label
    Friend WithEvents Cbx04 As ComboBox
    Friend WithEvents BtnDef03 As Button
    Friend WithEvents BtnOrig03 As Button
    Friend WithEvents Txt03 As TextBox
    Friend WithEvents Lblb03 As Label
    Friend WithEvents Lbla03 As Label
    Friend WithEvents Cbx03 As ComboBox
    Friend WithEvents BtnDef06 As Button
    Friend WithEvents BtnOrig06 As Button
    Friend WithEvents Txt06 As TextBox
    Friend WithEvents Lblb06 As Label
    Friend WithEvents Lbla06 As Label
    Friend WithEvents Cbx06 As ComboBox
    Friend WithEvents BtnDef05 As Button
    Friend WithEvents BtnOrig05 As Button
    Friend WithEvents Txt05 As TextBox
    Friend WithEvents Lblb05 As Label
    Friend WithEvents Lbla05 As Label
    Friend WithEvents Cbx05 As ComboBox
    Friend WithEvents BtnDef08 As Button
    Friend WithEvents BtnOrig08 As Button
    Friend WithEvents Txt08 As TextBox
    Friend WithEvents Lblb08 As Label
    Friend WithEvents Lbla08 As Label
    Friend WithEvents Cbx08 As ComboBox
    Friend WithEvents BtnDef07 As Button
    Friend WithEvents BtnOrig07 As Button
    Friend WithEvents Txt07 As TextBox
    Friend WithEvents Lblb07 As Label
    Friend WithEvents Lbla07 As Label
    Friend WithEvents Cbx07 As ComboBox
    Friend WithEvents BtnDef11 As Button
    Friend WithEvents BtnOrig11 As Button
    Friend WithEvents Txt11 As TextBox
    Friend WithEvents Lblb11 As Label
    Friend WithEvents Lbla11 As Label
    Friend WithEvents Cbx11 As ComboBox
    Friend WithEvents BtnDef10 As Button
    Friend WithEvents BtnOrig10 As Button
    Friend WithEvents Txt10 As TextBox
    Friend WithEvents Lblb10 As Label
    Friend WithEvents Lbla10 As Label
    Friend WithEvents Cbx10 As ComboBox
    Friend WithEvents BtnDef09 As Button
    Friend WithEvents BtnOrig09 As Button
    Friend WithEvents Txt09 As TextBox
    Friend WithEvents Lblb09 As Label
    Friend WithEvents Lbla09 As Label
    Friend WithEvents Cbx09 As ComboBox
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Grp13 As GroupBox
    Friend WithEvents BtnDef13 As Button
    Friend WithEvents BtnOrig13 As Button
    Friend WithEvents Txt13 As TextBox
    Friend WithEvents Lblb13 As Label
    Friend WithEvents Lbla13 As Label
    Friend WithEvents Cbx13 As ComboBox
    Friend WithEvents Grp12 As GroupBox
    Friend WithEvents BtnDef12 As Button
    Friend WithEvents BtnOrig12 As Button
    Friend WithEvents Txt12 As TextBox
    Friend WithEvents Lblb12 As Label
    Friend WithEvents Lbla12 As Label
    Friend WithEvents Cbx12 As ComboBox
End Class
