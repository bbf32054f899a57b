<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrinter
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnAlready = New System.Windows.Forms.Button()
        Me.BtnInstall = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(403, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "It appears that your computer doesn't have a built-in PDF converter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "What should we" &
    " do?"
        '
        'BtnAlready
        '
        Me.BtnAlready.BackColor = System.Drawing.Color.White
        Me.BtnAlready.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAlready.Location = New System.Drawing.Point(37, 82)
        Me.BtnAlready.Name = "BtnAlready"
        Me.BtnAlready.Size = New System.Drawing.Size(381, 38)
        Me.BtnAlready.TabIndex = 1
        Me.BtnAlready.Text = "Actually, I DO have a PDF converter installed"
        Me.BtnAlready.UseVisualStyleBackColor = False
        '
        'BtnInstall
        '
        Me.BtnInstall.BackColor = System.Drawing.Color.White
        Me.BtnInstall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInstall.Location = New System.Drawing.Point(37, 126)
        Me.BtnInstall.Name = "BtnInstall"
        Me.BtnInstall.Size = New System.Drawing.Size(381, 38)
        Me.BtnInstall.TabIndex = 1
        Me.BtnInstall.Text = "Help me to install one from on the Internet"
        Me.BtnInstall.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.White
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Location = New System.Drawing.Point(37, 170)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(381, 38)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "Never mind"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'FrmPrinter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 230)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnInstall)
        Me.Controls.Add(Me.BtnAlready)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmPrinter"
        Me.Text = "No pdf converter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnAlready As Button
    Friend WithEvents BtnInstall As Button
    Friend WithEvents BtnCancel As Button
End Class
