<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Loading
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
        Me.TxtFound = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TxtFound
        '
        Me.TxtFound.BackColor = System.Drawing.Color.Black
        Me.TxtFound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFound.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFound.ForeColor = System.Drawing.Color.White
        Me.TxtFound.Multiline = True
        Me.TxtFound.Name = "TxtFound"
        Me.TxtFound.ReadOnly = True
        Me.TxtFound.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtFound.TabIndex = 2
        Me.TxtFound.TabStop = False
        Me.TxtFound.Text = "Last autosave was:"
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OK.ForeColor = System.Drawing.Color.White
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(515, 33)
        Me.OK.TabIndex = 0
        Me.OK.Text = "Load this autosave"
        Me.OK.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(515, 33)
        Me.Cancel.TabIndex = 1
        Me.Cancel.Text = "Cancel"
        '
        'Loading
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(535, 243)
        Me.Controls.Add(Me.TxtFound)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Loading"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Autosave found"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtFound As TextBox
    Friend WithEvents OK As Button
    Friend WithEvents Cancel As Button
End Class
