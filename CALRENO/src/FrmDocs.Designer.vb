<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDocs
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
        Me.BtnDLSF = New System.Windows.Forms.Button()
        Me.BtnP1 = New System.Windows.Forms.Button()
        Me.BtnACSF = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnDLSF
        '
        Me.BtnDLSF.Image = My.Resources.Resources.docdlsf
        Me.BtnDLSF.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDLSF.Location = New System.Drawing.Point(361, 12)
        Me.BtnDLSF.Name = "BtnDLSF"
        Me.BtnDLSF.Size = New System.Drawing.Size(151, 132)
        Me.BtnDLSF.TabIndex = 2
        Me.BtnDLSF.Text = "Digital Literacy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Skills Framework"
        Me.BtnDLSF.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDLSF.UseVisualStyleBackColor = True
        '
        'BtnP1
        '
        Me.BtnP1.Image = My.Resources.Resources.docp1
        Me.BtnP1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnP1.Location = New System.Drawing.Point(191, 12)
        Me.BtnP1.Name = "BtnP1"
        Me.BtnP1.Size = New System.Drawing.Size(151, 132)
        Me.BtnP1.TabIndex = 1
        Me.BtnP1.Text = "ASCF Pre-1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Supplement"
        Me.BtnP1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnP1.UseVisualStyleBackColor = True
        '
        'BtnACSF
        '
        Me.BtnACSF.Image = My.Resources.Resources.docacsf
        Me.BtnACSF.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnACSF.Location = New System.Drawing.Point(21, 12)
        Me.BtnACSF.Name = "BtnACSF"
        Me.BtnACSF.Size = New System.Drawing.Size(151, 132)
        Me.BtnACSF.TabIndex = 0
        Me.BtnACSF.Text = "Austrlian Core" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Skills Framework"
        Me.BtnACSF.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnACSF.UseVisualStyleBackColor = True
        '
        'FrmDocs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(535, 160)
        Me.Controls.Add(Me.BtnDLSF)
        Me.Controls.Add(Me.BtnP1)
        Me.Controls.Add(Me.BtnACSF)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "FrmDocs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "View documents"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnACSF As Button
    Friend WithEvents BtnP1 As Button
    Friend WithEvents BtnDLSF As Button
End Class
