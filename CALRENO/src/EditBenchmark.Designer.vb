<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditBenchmark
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblDefault = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CbxDig = New System.Windows.Forms.ComboBox()
        Me.CbxNum = New System.Windows.Forms.ComboBox()
        Me.CbxOcm = New System.Windows.Forms.ComboBox()
        Me.CbxWtg = New System.Windows.Forms.ComboBox()
        Me.CbxRdg = New System.Windows.Forms.ComboBox()
        Me.CbxLrg = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CbxInd = New System.Windows.Forms.ComboBox()
        Me.CbxDefault = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnOk
        '
        Me.BtnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.BtnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOk.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOk.Image = My.Resources.Resources.ok
        Me.BtnOk.Location = New System.Drawing.Point(10, 293)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(509, 49)
        Me.BtnOk.TabIndex = 2
        Me.BtnOk.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.28782!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.71218!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblDefault, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtCode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CbxDig, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.CbxNum, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.CbxOcm, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.CbxWtg, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.CbxRdg, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CbxLrg, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CbxInd, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CbxDefault, 1, 9)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(10)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(509, 283)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'LblDefault
        '
        Me.LblDefault.AutoSize = True
        Me.LblDefault.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDefault.Location = New System.Drawing.Point(3, 250)
        Me.LblDefault.Name = "LblDefault"
        Me.LblDefault.Size = New System.Drawing.Size(158, 33)
        Me.LblDefault.TabIndex = 18
        Me.LblDefault.Text = "Default?"
        Me.LblDefault.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtName
        '
        Me.TxtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtName.Location = New System.Drawing.Point(167, 28)
        Me.TxtName.Multiline = True
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(339, 44)
        Me.TxtName.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Course code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(158, 50)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Course name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCode
        '
        Me.TxtCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtCode.Location = New System.Drawing.Point(167, 3)
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.Size = New System.Drawing.Size(339, 22)
        Me.TxtCode.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(3, 225)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(158, 25)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Digital Literacy:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(158, 25)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Numeracy:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(158, 25)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Oral Communication:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(158, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Writing:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Location = New System.Drawing.Point(3, 125)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(158, 25)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Reading"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(158, 25)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Learning:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CbxDig
        '
        Me.CbxDig.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.CbxDig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CbxDig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxDig.FormattingEnabled = True
        Me.CbxDig.Items.AddRange(New Object() {"Level 3", "Level 2", "Level 1", "None"})
        Me.CbxDig.Location = New System.Drawing.Point(167, 228)
        Me.CbxDig.Name = "CbxDig"
        Me.CbxDig.Size = New System.Drawing.Size(339, 24)
        Me.CbxDig.TabIndex = 15
        '
        'CbxNum
        '
        Me.CbxNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.CbxNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CbxNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxNum.FormattingEnabled = True
        Me.CbxNum.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None"})
        Me.CbxNum.Location = New System.Drawing.Point(167, 203)
        Me.CbxNum.Name = "CbxNum"
        Me.CbxNum.Size = New System.Drawing.Size(339, 24)
        Me.CbxNum.TabIndex = 14
        '
        'CbxOcm
        '
        Me.CbxOcm.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CbxOcm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CbxOcm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxOcm.FormattingEnabled = True
        Me.CbxOcm.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None"})
        Me.CbxOcm.Location = New System.Drawing.Point(167, 178)
        Me.CbxOcm.Name = "CbxOcm"
        Me.CbxOcm.Size = New System.Drawing.Size(339, 24)
        Me.CbxOcm.TabIndex = 13
        '
        'CbxWtg
        '
        Me.CbxWtg.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.CbxWtg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CbxWtg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxWtg.FormattingEnabled = True
        Me.CbxWtg.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None"})
        Me.CbxWtg.Location = New System.Drawing.Point(167, 153)
        Me.CbxWtg.Name = "CbxWtg"
        Me.CbxWtg.Size = New System.Drawing.Size(339, 24)
        Me.CbxWtg.TabIndex = 12
        '
        'CbxRdg
        '
        Me.CbxRdg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CbxRdg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CbxRdg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxRdg.FormattingEnabled = True
        Me.CbxRdg.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None"})
        Me.CbxRdg.Location = New System.Drawing.Point(167, 128)
        Me.CbxRdg.Name = "CbxRdg"
        Me.CbxRdg.Size = New System.Drawing.Size(339, 24)
        Me.CbxRdg.TabIndex = 11
        '
        'CbxLrg
        '
        Me.CbxLrg.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.CbxLrg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CbxLrg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxLrg.FormattingEnabled = True
        Me.CbxLrg.Items.AddRange(New Object() {"Level 4", "Level 3", "Level 2", "Level 1", "Pre-1b", "Pre-1a", "None"})
        Me.CbxLrg.Location = New System.Drawing.Point(167, 103)
        Me.CbxLrg.Name = "CbxLrg"
        Me.CbxLrg.Size = New System.Drawing.Size(339, 24)
        Me.CbxLrg.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(3, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(158, 25)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Industry:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CbxInd
        '
        Me.CbxInd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CbxInd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxInd.FormattingEnabled = True
        Me.CbxInd.Items.AddRange(New Object() {"Tourism", "Health", "Land Management", "Mining", "Education", "Community Services"})
        Me.CbxInd.Location = New System.Drawing.Point(167, 78)
        Me.CbxInd.Name = "CbxInd"
        Me.CbxInd.Size = New System.Drawing.Size(339, 24)
        Me.CbxInd.TabIndex = 17
        '
        'CbxDefault
        '
        Me.CbxDefault.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CbxDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxDefault.FormattingEnabled = True
        Me.CbxDefault.Items.AddRange(New Object() {"Yes", "No"})
        Me.CbxDefault.Location = New System.Drawing.Point(167, 253)
        Me.CbxDefault.Name = "CbxDefault"
        Me.CbxDefault.Size = New System.Drawing.Size(339, 24)
        Me.CbxDefault.TabIndex = 19
        '
        'EditBenchmark
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(529, 352)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.BtnOk)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "EditBenchmark"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EditBenchmark"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnOk As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents CbxDig As ComboBox
    Friend WithEvents CbxNum As ComboBox
    Friend WithEvents CbxOcm As ComboBox
    Friend WithEvents CbxWtg As ComboBox
    Friend WithEvents CbxRdg As ComboBox
    Friend WithEvents TxtName As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtCode As TextBox
    Friend WithEvents CbxLrg As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents CbxInd As ComboBox
    Friend WithEvents LblDefault As Label
    Friend WithEvents CbxDefault As ComboBox
End Class
