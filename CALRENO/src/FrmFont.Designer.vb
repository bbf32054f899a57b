<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmFont
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFont))
        Me.GrpH1 = New System.Windows.Forms.GroupBox()
        Me.NumSize1 = New System.Windows.Forms.NumericUpDown()
        Me.LblSize1 = New System.Windows.Forms.Label()
        Me.CbxFont1 = New System.Windows.Forms.ComboBox()
        Me.LblFont1 = New System.Windows.Forms.Label()
        Me.GrpH2 = New System.Windows.Forms.GroupBox()
        Me.NumSize2 = New System.Windows.Forms.NumericUpDown()
        Me.LblSize2 = New System.Windows.Forms.Label()
        Me.CbxFont2 = New System.Windows.Forms.ComboBox()
        Me.LblFont2 = New System.Windows.Forms.Label()
        Me.GrpSt = New System.Windows.Forms.GroupBox()
        Me.NumSize3 = New System.Windows.Forms.NumericUpDown()
        Me.LblSize3 = New System.Windows.Forms.Label()
        Me.CbxFont3 = New System.Windows.Forms.ComboBox()
        Me.LblFont3 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.GrpH1.SuspendLayout()
        CType(Me.NumSize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpH2.SuspendLayout()
        CType(Me.NumSize2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSt.SuspendLayout()
        CType(Me.NumSize3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpH1
        '
        Me.GrpH1.Controls.Add(Me.NumSize1)
        Me.GrpH1.Controls.Add(Me.LblSize1)
        Me.GrpH1.Controls.Add(Me.CbxFont1)
        Me.GrpH1.Controls.Add(Me.LblFont1)
        Me.GrpH1.Location = New System.Drawing.Point(13, 13)
        Me.GrpH1.Name = "GrpH1"
        Me.GrpH1.Size = New System.Drawing.Size(421, 61)
        Me.GrpH1.TabIndex = 0
        Me.GrpH1.TabStop = False
        Me.GrpH1.Text = "Heading1"
        '
        'NumSize1
        '
        Me.NumSize1.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumSize1.Location = New System.Drawing.Point(321, 26)
        Me.NumSize1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumSize1.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumSize1.Name = "NumSize1"
        Me.NumSize1.Size = New System.Drawing.Size(93, 22)
        Me.NumSize1.TabIndex = 2
        Me.NumSize1.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'LblSize1
        '
        Me.LblSize1.AutoSize = True
        Me.LblSize1.Location = New System.Drawing.Point(279, 29)
        Me.LblSize1.Name = "LblSize1"
        Me.LblSize1.Size = New System.Drawing.Size(36, 16)
        Me.LblSize1.TabIndex = 1
        Me.LblSize1.Text = "Size:"
        '
        'CbxFont1
        '
        Me.CbxFont1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxFont1.FormattingEnabled = True
        Me.CbxFont1.Items.AddRange(New Object() {"Arial", "Calibri", "Times New Roman", "Verdana", "Comic Sans"})
        Me.CbxFont1.Location = New System.Drawing.Point(48, 26)
        Me.CbxFont1.Name = "CbxFont1"
        Me.CbxFont1.Size = New System.Drawing.Size(208, 24)
        Me.CbxFont1.TabIndex = 1
        '
        'LblFont1
        '
        Me.LblFont1.AutoSize = True
        Me.LblFont1.Location = New System.Drawing.Point(6, 29)
        Me.LblFont1.Name = "LblFont1"
        Me.LblFont1.Size = New System.Drawing.Size(36, 16)
        Me.LblFont1.TabIndex = 0
        Me.LblFont1.Text = "Font:"
        '
        'GrpH2
        '
        Me.GrpH2.Controls.Add(Me.NumSize2)
        Me.GrpH2.Controls.Add(Me.LblSize2)
        Me.GrpH2.Controls.Add(Me.CbxFont2)
        Me.GrpH2.Controls.Add(Me.LblFont2)
        Me.GrpH2.Location = New System.Drawing.Point(13, 80)
        Me.GrpH2.Name = "GrpH2"
        Me.GrpH2.Size = New System.Drawing.Size(421, 61)
        Me.GrpH2.TabIndex = 3
        Me.GrpH2.TabStop = False
        Me.GrpH2.Text = "Heading2"
        '
        'NumSize2
        '
        Me.NumSize2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumSize2.Location = New System.Drawing.Point(321, 26)
        Me.NumSize2.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumSize2.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumSize2.Name = "NumSize2"
        Me.NumSize2.Size = New System.Drawing.Size(93, 22)
        Me.NumSize2.TabIndex = 2
        Me.NumSize2.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'LblSize2
        '
        Me.LblSize2.AutoSize = True
        Me.LblSize2.Location = New System.Drawing.Point(279, 29)
        Me.LblSize2.Name = "LblSize2"
        Me.LblSize2.Size = New System.Drawing.Size(36, 16)
        Me.LblSize2.TabIndex = 1
        Me.LblSize2.Text = "Size:"
        '
        'CbxFont2
        '
        Me.CbxFont2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxFont2.FormattingEnabled = True
        Me.CbxFont2.Items.AddRange(New Object() {"Arial", "Calibri", "Times New Roman", "Verdana", "Comic Sans"})
        Me.CbxFont2.Location = New System.Drawing.Point(48, 26)
        Me.CbxFont2.Name = "CbxFont2"
        Me.CbxFont2.Size = New System.Drawing.Size(208, 24)
        Me.CbxFont2.TabIndex = 1
        '
        'LblFont2
        '
        Me.LblFont2.AutoSize = True
        Me.LblFont2.Location = New System.Drawing.Point(6, 29)
        Me.LblFont2.Name = "LblFont2"
        Me.LblFont2.Size = New System.Drawing.Size(36, 16)
        Me.LblFont2.TabIndex = 0
        Me.LblFont2.Text = "Font:"
        '
        'GrpSt
        '
        Me.GrpSt.Controls.Add(Me.NumSize3)
        Me.GrpSt.Controls.Add(Me.LblSize3)
        Me.GrpSt.Controls.Add(Me.CbxFont3)
        Me.GrpSt.Controls.Add(Me.LblFont3)
        Me.GrpSt.Location = New System.Drawing.Point(12, 147)
        Me.GrpSt.Name = "GrpSt"
        Me.GrpSt.Size = New System.Drawing.Size(421, 61)
        Me.GrpSt.TabIndex = 4
        Me.GrpSt.TabStop = False
        Me.GrpSt.Text = "Standard"
        '
        'NumSize3
        '
        Me.NumSize3.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumSize3.Location = New System.Drawing.Point(321, 26)
        Me.NumSize3.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.NumSize3.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumSize3.Name = "NumSize3"
        Me.NumSize3.Size = New System.Drawing.Size(93, 22)
        Me.NumSize3.TabIndex = 2
        Me.NumSize3.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'LblSize3
        '
        Me.LblSize3.AutoSize = True
        Me.LblSize3.Location = New System.Drawing.Point(279, 29)
        Me.LblSize3.Name = "LblSize3"
        Me.LblSize3.Size = New System.Drawing.Size(36, 16)
        Me.LblSize3.TabIndex = 1
        Me.LblSize3.Text = "Size:"
        '
        'CbxFont3
        '
        Me.CbxFont3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxFont3.FormattingEnabled = True
        Me.CbxFont3.Items.AddRange(New Object() {"Arial", "Calibri", "Times New Roman", "Verdana", "Comic Sans"})
        Me.CbxFont3.Location = New System.Drawing.Point(48, 26)
        Me.CbxFont3.Name = "CbxFont3"
        Me.CbxFont3.Size = New System.Drawing.Size(208, 24)
        Me.CbxFont3.TabIndex = 1
        '
        'LblFont3
        '
        Me.LblFont3.AutoSize = True
        Me.LblFont3.Location = New System.Drawing.Point(6, 29)
        Me.LblFont3.Name = "LblFont3"
        Me.LblFont3.Size = New System.Drawing.Size(36, 16)
        Me.LblFont3.TabIndex = 0
        Me.LblFont3.Text = "Font:"
        '
        'BtnSave
        '
        Me.BtnSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnSave.Image = My.Resources.Resources.save
        Me.BtnSave.Location = New System.Drawing.Point(12, 214)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(210, 63)
        Me.BtnSave.TabIndex = 12
        Me.BtnSave.Text = "Save as default settings"
        Me.BtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnApply
        '
        Me.BtnApply.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnApply.Image = My.Resources.Resources.ok
        Me.BtnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnApply.Location = New System.Drawing.Point(228, 214)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(205, 63)
        Me.BtnApply.TabIndex = 13
        Me.BtnApply.Text = "Apply settings"
        Me.BtnApply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'FrmFont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 290)
        Me.Controls.Add(Me.BtnApply)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GrpSt)
        Me.Controls.Add(Me.GrpH2)
        Me.Controls.Add(Me.GrpH1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmFont"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Formatting"
        Me.GrpH1.ResumeLayout(False)
        Me.GrpH1.PerformLayout()
        CType(Me.NumSize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpH2.ResumeLayout(False)
        Me.GrpH2.PerformLayout()
        CType(Me.NumSize2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSt.ResumeLayout(False)
        Me.GrpSt.PerformLayout()
        CType(Me.NumSize3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GrpH1 As GroupBox
    Friend WithEvents GrpH2 As GroupBox
    Friend WithEvents NumSize2 As NumericUpDown
    Friend WithEvents LblSize2 As Label
    Friend WithEvents CbxFont2 As ComboBox
    Friend WithEvents LblFont2 As Label
    Friend WithEvents NumSize1 As NumericUpDown
    Friend WithEvents LblSize1 As Label
    Friend WithEvents CbxFont1 As ComboBox
    Friend WithEvents LblFont1 As Label
    Friend WithEvents GrpSt As GroupBox
    Friend WithEvents NumSize3 As NumericUpDown
    Friend WithEvents LblSize3 As Label
    Friend WithEvents CbxFont3 As ComboBox
    Friend WithEvents LblFont3 As Label
    Friend WithEvents BtnSave As Button
    Friend WithEvents BtnApply As Button
End Class
