<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDebugPrint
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
        Me.TxtPrint = New System.Windows.Forms.TextBox()
        Me.BtnPrint = New System.Windows.Forms.Button()

        Me.SuspendLayout()
        '
        'TxtPrint
        '
        Me.TxtPrint.BackColor = System.Drawing.Color.Black
        Me.TxtPrint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrint.ForeColor = System.Drawing.Color.White
        Me.TxtPrint.Multiline = True
        Me.TxtPrint.Name = "TxtPrint"
        Me.TxtPrint.ReadOnly = True
        Me.TxtPrint.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtPrint.TabIndex = 2
        Me.TxtPrint.TabStop = False
        Me.TxtPrint.Text = "Oops! It seems there was a problem generating your report."
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.BtnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPrint.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnPrint.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(515, 33)
        Me.BtnPrint.TabIndex = 0
        Me.BtnPrint.Text = "OK"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'FrmDebugPrint
        '
        Me.AcceptButton = Me.BtnPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(535, 243)
        Me.Controls.Add(Me.TxtPrint)

        Me.Controls.Add(Me.BtnPrint)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmDebugPrint"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report problem"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtPrint As TextBox
    Friend WithEvents BtnPrint As Button

End Class
