<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        PrgStatus = New ProgressBar()
        TxtStatus = New TextBox()
        SuspendLayout()
        ' 
        ' PrgStatus
        ' 
        PrgStatus.Dock = DockStyle.Bottom
        PrgStatus.Location = New Point(10, 67)
        PrgStatus.Margin = New Padding(4, 4, 4, 4)
        PrgStatus.Name = "PrgStatus"
        PrgStatus.Size = New Size(297, 28)
        PrgStatus.TabIndex = 0
        ' 
        ' TxtStatus
        ' 
        TxtStatus.BackColor = SystemColors.Control
        TxtStatus.BorderStyle = BorderStyle.None
        TxtStatus.Cursor = Cursors.Arrow
        TxtStatus.Dock = DockStyle.Fill
        TxtStatus.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtStatus.Location = New Point(10, 10)
        TxtStatus.Margin = New Padding(4, 4, 4, 4)
        TxtStatus.Multiline = True
        TxtStatus.Name = "TxtStatus"
        TxtStatus.ReadOnly = True
        TxtStatus.Size = New Size(297, 57)
        TxtStatus.TabIndex = 1
        TxtStatus.TabStop = False
        TxtStatus.Text = "Updating. Please wait..."
        ' 
        ' Form1
        ' 
        AutoScaleDimensions = New SizeF(8F, 16F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(317, 105)
        Controls.Add(TxtStatus)
        Controls.Add(PrgStatus)
        Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Margin = New Padding(4, 4, 4, 4)
        Name = "Form1"
        Padding = New Padding(10)
        StartPosition = FormStartPosition.CenterScreen
        Text = "CALRENO update"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents PrgStatus As ProgressBar
    Friend WithEvents TxtStatus As TextBox
End Class
