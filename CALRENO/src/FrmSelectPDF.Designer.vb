<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectPdf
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
        Me.CbxPrinter = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CbxPrinter
        '
        Me.CbxPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxPrinter.FormattingEnabled = True
        Me.CbxPrinter.Location = New System.Drawing.Point(24, 39)
        Me.CbxPrinter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CbxPrinter.Name = "CbxPrinter"
        Me.CbxPrinter.Size = New System.Drawing.Size(351, 24)
        Me.CbxPrinter.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Select a PDF exporter"
        '
        'BtnPrint
        '
        Me.BtnPrint.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnPrint.Image = My.Resources.Resources.ok
        Me.BtnPrint.Location = New System.Drawing.Point(120, 84)
        Me.BtnPrint.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(118, 61)
        Me.BtnPrint.TabIndex = 3
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'FrmSelectPdf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 157)
        Me.Controls.Add(Me.CbxPrinter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnPrint)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "FrmSelectPdf"
        Me.Text = "Select a PDF exporter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CbxPrinter As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnPrint As Button
End Class
