<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUpdate))
        Me.ImgBug = New System.Windows.Forms.PictureBox()
        Me.TxtUpdate = New System.Windows.Forms.TextBox()
        Me.BtnYes = New System.Windows.Forms.Button()
        Me.BtnNo = New System.Windows.Forms.Button()
        CType(Me.ImgBug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImgBug
        '
        Me.ImgBug.Image = CType(resources.GetObject("ImgBug.Image"), System.Drawing.Image)
        Me.ImgBug.Location = New System.Drawing.Point(281, 3)
        Me.ImgBug.Margin = New System.Windows.Forms.Padding(4)
        Me.ImgBug.Name = "ImgBug"
        Me.ImgBug.Size = New System.Drawing.Size(213, 203)
        Me.ImgBug.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImgBug.TabIndex = 1
        Me.ImgBug.TabStop = False
        '
        'TxtUpdate
        '
        Me.TxtUpdate.BackColor = System.Drawing.Color.Black
        Me.TxtUpdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtUpdate.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TxtUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUpdate.ForeColor = System.Drawing.Color.White
        Me.TxtUpdate.Location = New System.Drawing.Point(3, 3)
        Me.TxtUpdate.Multiline = True
        Me.TxtUpdate.Name = "TxtUpdate"
        Me.TxtUpdate.ReadOnly = True
        Me.TxtUpdate.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtUpdate.Size = New System.Drawing.Size(271, 203)
        Me.TxtUpdate.TabIndex = 3
        Me.TxtUpdate.TabStop = False
        Me.TxtUpdate.Text = "Version <v> available!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It looks like a ne" &
    "w software update has bounded into view! " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Shall" &
    " we go ahead and leap into some exciting new features and improvements?"
        '
        'BtnYes
        '
        Me.BtnYes.BackColor = System.Drawing.Color.YellowGreen
        Me.BtnYes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.BtnYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnYes.Location = New System.Drawing.Point(13, 214)
        Me.BtnYes.Name = "BtnYes"
        Me.BtnYes.Size = New System.Drawing.Size(306, 35)
        Me.BtnYes.TabIndex = 4
        Me.BtnYes.Text = "Update CALRENO!"
        Me.BtnYes.UseVisualStyleBackColor = False
        '
        'BtnNo
        '
        Me.BtnNo.BackColor = System.Drawing.Color.LightSalmon
        Me.BtnNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.BtnNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNo.Location = New System.Drawing.Point(325, 214)
        Me.BtnNo.Name = "BtnNo"
        Me.BtnNo.Size = New System.Drawing.Size(164, 35)
        Me.BtnNo.TabIndex = 5
        Me.BtnNo.Text = "Maybe later"
        Me.BtnNo.UseVisualStyleBackColor = False
        '
        'FrmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(502, 262)
        Me.Controls.Add(Me.BtnNo)
        Me.Controls.Add(Me.BtnYes)
        Me.Controls.Add(Me.TxtUpdate)
        Me.Controls.Add(Me.ImgBug)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmUpdate"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Update available"
        CType(Me.ImgBug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImgBug As PictureBox
    Friend WithEvents TxtUpdate As TextBox
    Friend WithEvents BtnYes As Button
    Friend WithEvents BtnNo As Button
End Class
