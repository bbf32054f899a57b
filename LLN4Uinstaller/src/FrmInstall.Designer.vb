<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmInstall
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInstall))
        Me.LblHeading = New System.Windows.Forms.Label()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnPath = New System.Windows.Forms.Button()
        Me.ChkDesktop = New System.Windows.Forms.CheckBox()
        Me.ChkLaunch = New System.Windows.Forms.CheckBox()
        Me.DlgLoc = New System.Windows.Forms.FolderBrowserDialog()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.PrgInstall = New System.Windows.Forms.ProgressBar()
        Me.TimerProgress = New System.Windows.Forms.Timer(Me.components)
        Me.LblText = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblHeading
        '
        Me.LblHeading.AutoSize = True
        Me.LblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHeading.Location = New System.Drawing.Point(275, 32)
        Me.LblHeading.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblHeading.Name = "LblHeading"
        Me.LblHeading.Size = New System.Drawing.Size(123, 16)
        Me.LblHeading.TabIndex = 1
        Me.LblHeading.Text = "CALRENO Installer"
        '
        'BtnOk
        '
        Me.BtnOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnOk.Location = New System.Drawing.Point(294, 183)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(251, 58)
        Me.BtnOk.TabIndex = 2
        Me.BtnOk.Text = "Continue"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnPath
        '
        Me.BtnPath.BackColor = System.Drawing.Color.White
        Me.BtnPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPath.Location = New System.Drawing.Point(294, 123)
        Me.BtnPath.Name = "BtnPath"
        Me.BtnPath.Size = New System.Drawing.Size(250, 36)
        Me.BtnPath.TabIndex = 3
        Me.BtnPath.Text = "C:\desktop"
        Me.BtnPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPath.UseVisualStyleBackColor = False
        Me.BtnPath.Visible = False
        '
        'ChkDesktop
        '
        Me.ChkDesktop.AutoSize = True
        Me.ChkDesktop.Checked = True
        Me.ChkDesktop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDesktop.Location = New System.Drawing.Point(294, 109)
        Me.ChkDesktop.Name = "ChkDesktop"
        Me.ChkDesktop.Size = New System.Drawing.Size(146, 20)
        Me.ChkDesktop.TabIndex = 4
        Me.ChkDesktop.Text = "Create desktop icon"
        Me.ChkDesktop.UseVisualStyleBackColor = True
        Me.ChkDesktop.Visible = False
        '
        'ChkLaunch
        '
        Me.ChkLaunch.AutoSize = True
        Me.ChkLaunch.Checked = True
        Me.ChkLaunch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLaunch.Location = New System.Drawing.Point(294, 139)
        Me.ChkLaunch.Name = "ChkLaunch"
        Me.ChkLaunch.Size = New System.Drawing.Size(123, 20)
        Me.ChkLaunch.TabIndex = 4
        Me.ChkLaunch.Text = "Launch CALRENO"
        Me.ChkLaunch.UseVisualStyleBackColor = True
        Me.ChkLaunch.Visible = False
        '
        'BtnFind
        '
        Me.BtnFind.Location = New System.Drawing.Point(294, 139)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(250, 38)
        Me.BtnFind.TabIndex = 5
        Me.BtnFind.Text = "Help me find one."
        Me.BtnFind.UseVisualStyleBackColor = True
        Me.BtnFind.Visible = False
        '
        'PrgInstall
        '
        Me.PrgInstall.Location = New System.Drawing.Point(294, 123)
        Me.PrgInstall.Name = "PrgInstall"
        Me.PrgInstall.Size = New System.Drawing.Size(251, 23)
        Me.PrgInstall.TabIndex = 6
        Me.PrgInstall.Visible = False
        '
        'LblText
        '
        Me.LblText.BackColor = System.Drawing.SystemColors.Control
        Me.LblText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LblText.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.LblText.Location = New System.Drawing.Point(278, 61)
        Me.LblText.Multiline = True
        Me.LblText.Name = "LblText"
        Me.LblText.ReadOnly = True
        Me.LblText.Size = New System.Drawing.Size(283, 116)
        Me.LblText.TabIndex = 7
        Me.LblText.TabStop = False
        Me.LblText.Text = "Welcome to CALRENO. This software aims to provide comprehensive, yet efficient, li" &
    "teracy and numberacy assessments." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CALRENO is the prope" &
    "rty of Nortetra Training Ltd."
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.PictureBox1.Image = My.Resources.Resources.install
        Me.PictureBox1.Location = New System.Drawing.Point(-1, 1)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(247, 285)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'FrmInstall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 286)
        Me.Controls.Add(Me.PrgInstall)
        Me.Controls.Add(Me.BtnFind)
        Me.Controls.Add(Me.ChkLaunch)
        Me.Controls.Add(Me.ChkDesktop)
        Me.Controls.Add(Me.BtnPath)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.LblHeading)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblText)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInstall"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CALRENO installer version <v>"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents LblHeading As Label
    Friend WithEvents BtnOk As Button
    Friend WithEvents BtnPath As Button
    Friend WithEvents ChkDesktop As CheckBox
    Friend WithEvents ChkLaunch As CheckBox
    Friend WithEvents DlgLoc As FolderBrowserDialog
    Friend WithEvents BtnFind As Button
    Friend WithEvents PrgInstall As ProgressBar
    Friend WithEvents TimerProgress As Timer
    Friend WithEvents LblText As TextBox
End Class
