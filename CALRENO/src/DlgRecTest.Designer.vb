<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DlgRecTest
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
        Me.BtnRec = New System.Windows.Forms.Button()
        Me.LblRec = New System.Windows.Forms.Label()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'BtnRec
        '
        Me.BtnRec.Location = New System.Drawing.Point(12, 49)
        Me.BtnRec.Name = "BtnRec"
        Me.BtnRec.Size = New System.Drawing.Size(192, 35)
        Me.BtnRec.TabIndex = 0
        Me.BtnRec.Text = "Record"
        Me.BtnRec.UseVisualStyleBackColor = True
        '
        'LblRec
        '
        Me.LblRec.AutoSize = True
        Me.LblRec.Location = New System.Drawing.Point(14, 14)
        Me.LblRec.Name = "LblRec"
        Me.LblRec.Size = New System.Drawing.Size(98, 16)
        Me.LblRec.TabIndex = 1
        Me.LblRec.Text = "Press to record"
        '
        'Timer
        '
        Me.Timer.Interval = 1000
        '
        'DlgRecTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(216, 96)
        Me.Controls.Add(Me.LblRec)
        Me.Controls.Add(Me.BtnRec)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "DlgRecTest"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Test microphone"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnRec As Button
    Friend WithEvents LblRec As Label
    Friend WithEvents Timer As System.Windows.Forms.Timer
End Class
