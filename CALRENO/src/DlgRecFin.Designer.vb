<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgRecFin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgRecFin))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkNo = New System.Windows.Forms.CheckBox()
        Me.PicRec = New System.Windows.Forms.PictureBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        CType(Me.PicRec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(24, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Your recording is finished."
        '
        'ChkNo
        '
        Me.ChkNo.AutoSize = True
        Me.ChkNo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ChkNo.ForeColor = System.Drawing.Color.Black
        Me.ChkNo.Location = New System.Drawing.Point(27, 224)
        Me.ChkNo.Name = "ChkNo"
        Me.ChkNo.Size = New System.Drawing.Size(175, 20)
        Me.ChkNo.TabIndex = 3
        Me.ChkNo.Text = "Don't tell me this next time"
        Me.ChkNo.UseVisualStyleBackColor = True
        '
        'PicRec
        '
        Me.PicRec.Image = CType(resources.GetObject("PicRec.Image"), System.Drawing.Image)
        Me.PicRec.Location = New System.Drawing.Point(27, 41)
        Me.PicRec.Name = "PicRec"
        Me.PicRec.Size = New System.Drawing.Size(187, 177)
        Me.PicRec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicRec.TabIndex = 2
        Me.PicRec.TabStop = False
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOK.ForeColor = System.Drawing.Color.White
        Me.BtnOK.Location = New System.Drawing.Point(27, 250)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(187, 32)
        Me.BtnOK.TabIndex = 6
        Me.BtnOK.Text = "Move on"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'DlgRecFin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(247, 304)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.ChkNo)
        Me.Controls.Add(Me.PicRec)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "DlgRecFin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Recording finished"
        CType(Me.PicRec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents PicRec As PictureBox
    Friend WithEvents ChkNo As CheckBox
    Friend WithEvents BtnOK As Button
End Class
