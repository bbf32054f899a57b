<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DlgExport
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
        Me.LblContent = New System.Windows.Forms.Label()
        Me.CbxContent = New System.Windows.Forms.ComboBox()
        Me.LblFileType = New System.Windows.Forms.Label()
        Me.CbxFileType = New System.Windows.Forms.ComboBox()
        Me.LblLoc = New System.Windows.Forms.Label()
        Me.BtnExport = New System.Windows.Forms.Button()
        Me.PrgExport = New System.Windows.Forms.ProgressBar()
        Me.BtnOpen = New System.Windows.Forms.Button()
        Me.BtnLoc = New System.Windows.Forms.Button()
        Me.DlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.TimerProgress = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LblContent
        '
        Me.LblContent.AutoSize = True
        Me.LblContent.Location = New System.Drawing.Point(26, 23)
        Me.LblContent.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblContent.Name = "LblContent"
        Me.LblContent.Size = New System.Drawing.Size(55, 16)
        Me.LblContent.TabIndex = 0
        Me.LblContent.Text = "Content:"
        '
        'CbxContent
        '
        Me.CbxContent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxContent.FormattingEnabled = True
        Me.CbxContent.Items.AddRange(New Object() {"Assessment Report", "Speaking Exercise", "Writing Exercise", "Learning Plan"})
        Me.CbxContent.Location = New System.Drawing.Point(29, 42)
        Me.CbxContent.Name = "CbxContent"
        Me.CbxContent.Size = New System.Drawing.Size(266, 24)
        Me.CbxContent.TabIndex = 1
        '
        'LblFileType
        '
        Me.LblFileType.AutoSize = True
        Me.LblFileType.Location = New System.Drawing.Point(26, 78)
        Me.LblFileType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblFileType.Name = "LblFileType"
        Me.LblFileType.Size = New System.Drawing.Size(67, 16)
        Me.LblFileType.TabIndex = 2
        Me.LblFileType.Text = "File Type:"
        '
        'CbxFileType
        '
        Me.CbxFileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxFileType.FormattingEnabled = True
        Me.CbxFileType.Items.AddRange(New Object() {"Portable Document Format (PDF)", "Word Document (DOCX)"})
        Me.CbxFileType.Location = New System.Drawing.Point(29, 97)
        Me.CbxFileType.Name = "CbxFileType"
        Me.CbxFileType.Size = New System.Drawing.Size(266, 24)
        Me.CbxFileType.TabIndex = 3
        '
        'LblLoc
        '
        Me.LblLoc.AutoSize = True
        Me.LblLoc.Location = New System.Drawing.Point(32, 136)
        Me.LblLoc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblLoc.Name = "LblLoc"
        Me.LblLoc.Size = New System.Drawing.Size(61, 16)
        Me.LblLoc.TabIndex = 6
        Me.LblLoc.Text = "Location:"
        '
        'BtnExport
        '
        Me.BtnExport.Location = New System.Drawing.Point(29, 199)
        Me.BtnExport.Name = "BtnExport"
        Me.BtnExport.Size = New System.Drawing.Size(266, 35)
        Me.BtnExport.TabIndex = 8
        Me.BtnExport.Text = "Export"
        Me.BtnExport.UseVisualStyleBackColor = True
        '
        'PrgExport
        '
        Me.PrgExport.Location = New System.Drawing.Point(29, 240)
        Me.PrgExport.Name = "PrgExport"
        Me.PrgExport.Size = New System.Drawing.Size(266, 35)
        Me.PrgExport.TabIndex = 9
        '
        'BtnOpen
        '
        Me.BtnOpen.Enabled = False
        Me.BtnOpen.Location = New System.Drawing.Point(29, 240)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(266, 35)
        Me.BtnOpen.TabIndex = 11
        Me.BtnOpen.Text = "Open file"
        Me.BtnOpen.UseVisualStyleBackColor = True
        '
        'BtnLoc
        '
        Me.BtnLoc.AutoEllipsis = True
        Me.BtnLoc.BackColor = System.Drawing.Color.White
        Me.BtnLoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnLoc.Location = New System.Drawing.Point(29, 155)
        Me.BtnLoc.Name = "BtnLoc"
        Me.BtnLoc.Size = New System.Drawing.Size(266, 28)
        Me.BtnLoc.TabIndex = 12
        Me.BtnLoc.Text = "C:\documents"
        Me.BtnLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLoc.UseVisualStyleBackColor = False
        '
        'DlgSave
        '
        Me.DlgSave.DefaultExt = "pdf"
        '
        'TimerProgress
        '
        '
        'DlgExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 306)
        Me.Controls.Add(Me.BtnLoc)
        Me.Controls.Add(Me.BtnOpen)
        Me.Controls.Add(Me.PrgExport)
        Me.Controls.Add(Me.BtnExport)
        Me.Controls.Add(Me.LblLoc)
        Me.Controls.Add(Me.CbxFileType)
        Me.Controls.Add(Me.LblFileType)
        Me.Controls.Add(Me.CbxContent)
        Me.Controls.Add(Me.LblContent)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "DlgExport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblContent As Label
    Friend WithEvents CbxContent As ComboBox
    Friend WithEvents LblFileType As Label
    Friend WithEvents CbxFileType As ComboBox
    Friend WithEvents LblLoc As Label
    Friend WithEvents BtnExport As Button
    Friend WithEvents PrgExport As ProgressBar
    Friend WithEvents BtnOpen As Button
    Friend WithEvents BtnLoc As Button
    Friend WithEvents DlgSave As SaveFileDialog
    Friend WithEvents TimerProgress As Timer
End Class
