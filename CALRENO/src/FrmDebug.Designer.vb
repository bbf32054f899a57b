<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDebug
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDebug))
        Me.ImgBug = New System.Windows.Forms.PictureBox()
        Me.TxtBug = New System.Windows.Forms.TextBox()
        Me.BtnReport = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnShowme = New System.Windows.Forms.Button()
        CType(Me.ImgBug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImgBug
        '
        Me.ImgBug.Image = CType(resources.GetObject("ImgBug.Image"), System.Drawing.Image)
        Me.ImgBug.Location = New System.Drawing.Point(332, 13)
        Me.ImgBug.Margin = New System.Windows.Forms.Padding(4)
        Me.ImgBug.Name = "ImgBug"
        Me.ImgBug.Size = New System.Drawing.Size(251, 247)
        Me.ImgBug.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImgBug.TabIndex = 0
        Me.ImgBug.TabStop = False
        '
        'TxtBug
        '
        Me.TxtBug.BackColor = System.Drawing.Color.Black
        Me.TxtBug.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBug.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TxtBug.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBug.ForeColor = System.Drawing.Color.White
        Me.TxtBug.Location = New System.Drawing.Point(12, 13)
        Me.TxtBug.Multiline = True
        Me.TxtBug.Name = "TxtBug"
        Me.TxtBug.ReadOnly = True
        Me.TxtBug.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtBug.Size = New System.Drawing.Size(313, 166)
        Me.TxtBug.TabIndex = 2
        Me.TxtBug.TabStop = False
        Me.TxtBug.Text = "Whoops, it looks like we've come across a bug or two! Let's try and backtrack a b" &
    "it. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you have a moment, feel free to report the bug. It helps us keep the path clea" &
    "r for future explorers!"
        '
        'BtnReport
        '
        Me.BtnReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.BtnReport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnReport.ForeColor = System.Drawing.Color.White
        Me.BtnReport.Location = New System.Drawing.Point(12, 185)
        Me.BtnReport.Name = "BtnReport"
        Me.BtnReport.Size = New System.Drawing.Size(313, 33)
        Me.BtnReport.TabIndex = 1
        Me.BtnReport.Text = "Report the bug!"
        Me.BtnReport.UseVisualStyleBackColor = False
        '
        'BtnBack
        '
        Me.BtnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBack.ForeColor = System.Drawing.Color.White
        Me.BtnBack.Location = New System.Drawing.Point(12, 267)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(575, 33)
        Me.BtnBack.TabIndex = 0
        Me.BtnBack.Text = "Go back to my last autosave"
        Me.BtnBack.UseVisualStyleBackColor = False
        '
        'BtnShowme
        '
        Me.BtnShowme.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.BtnShowme.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnShowme.ForeColor = System.Drawing.Color.White
        Me.BtnShowme.Location = New System.Drawing.Point(12, 224)
        Me.BtnShowme.Name = "BtnShowme"
        Me.BtnShowme.Size = New System.Drawing.Size(313, 33)
        Me.BtnShowme.TabIndex = 2
        Me.BtnShowme.Text = "Show details"
        Me.BtnShowme.UseVisualStyleBackColor = False
        '
        'FrmDebug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(599, 312)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnShowme)
        Me.Controls.Add(Me.BtnReport)
        Me.Controls.Add(Me.TxtBug)
        Me.Controls.Add(Me.ImgBug)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmDebug"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Uh oh!"
        CType(Me.ImgBug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ImgBug As PictureBox
    Friend WithEvents TxtBug As TextBox
    Friend WithEvents BtnReport As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents BtnShowme As Button
End Class
