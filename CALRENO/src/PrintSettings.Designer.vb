<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintSettings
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
        Me.CbxPrinter = New System.Windows.Forms.ComboBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.ChkColour = New System.Windows.Forms.CheckBox()
        Me.ChkDuplex = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Printer:"
        '
        'CbxPrinter
        '
        Me.CbxPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxPrinter.FormattingEnabled = True
        Me.CbxPrinter.Location = New System.Drawing.Point(16, 33)
        Me.CbxPrinter.Name = "CbxPrinter"
        Me.CbxPrinter.Size = New System.Drawing.Size(264, 24)
        Me.CbxPrinter.TabIndex = 2
        '
        'BtnPrint
        '
        Me.BtnPrint.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnPrint.Image = My.Resources.Resources.print
        Me.BtnPrint.Location = New System.Drawing.Point(126, 71)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(133, 75)
        Me.BtnPrint.TabIndex = 0
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'ChkColour
        '
        Me.ChkColour.AutoSize = True
        Me.ChkColour.Checked = True
        Me.ChkColour.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkColour.Location = New System.Drawing.Point(32, 87)
        Me.ChkColour.Name = "ChkColour"
        Me.ChkColour.Size = New System.Drawing.Size(65, 20)
        Me.ChkColour.TabIndex = 3
        Me.ChkColour.Text = "Colour"
        Me.ChkColour.UseVisualStyleBackColor = True
        '
        'ChkDuplex
        '
        Me.ChkDuplex.AutoSize = True
        Me.ChkDuplex.Checked = True
        Me.ChkDuplex.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDuplex.Location = New System.Drawing.Point(32, 113)
        Me.ChkDuplex.Name = "ChkDuplex"
        Me.ChkDuplex.Size = New System.Drawing.Size(68, 20)
        Me.ChkDuplex.TabIndex = 4
        Me.ChkDuplex.Text = "Duplex"
        Me.ChkDuplex.UseVisualStyleBackColor = True
        '
        'PrintSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(306, 171)
        Me.Controls.Add(Me.ChkDuplex)
        Me.Controls.Add(Me.ChkColour)
        Me.Controls.Add(Me.CbxPrinter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnPrint)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "PrintSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnPrint As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents CbxPrinter As ComboBox
    Friend WithEvents ChkColour As CheckBox
    Friend WithEvents ChkDuplex As CheckBox
End Class
