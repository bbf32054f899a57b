<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConsole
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConsole))
        Me.DlgDebug = New System.Windows.Forms.FolderBrowserDialog()
        Me.TxtConsole = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.BtnClear = New System.Windows.Forms.ToolStripButton()
        Me.BtnHist = New System.Windows.Forms.ToolStripButton()
        Me.BtnTarget = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtConsole
        '
        Me.TxtConsole.BackColor = System.Drawing.Color.Black
        Me.TxtConsole.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtConsole.ForeColor = System.Drawing.Color.White
        Me.TxtConsole.Location = New System.Drawing.Point(0, 25)
        Me.TxtConsole.Multiline = True
        Me.TxtConsole.Name = "TxtConsole"
        Me.TxtConsole.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtConsole.Size = New System.Drawing.Size(455, 312)
        Me.TxtConsole.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnClear, Me.BtnHist, Me.BtnTarget})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(455, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'BtnClear
        '
        Me.BtnClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnClear.Image = CType(resources.GetObject("BtnClear.Image"), System.Drawing.Image)
        Me.BtnClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(38, 22)
        Me.BtnClear.Text = "Clear"
        '
        'BtnHist
        '
        Me.BtnHist.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnHist.Image = CType(resources.GetObject("BtnHist.Image"), System.Drawing.Image)
        Me.BtnHist.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnHist.Name = "BtnHist"
        Me.BtnHist.Size = New System.Drawing.Size(79, 22)
        Me.BtnHist.Text = "Show history"
        '
        'BtnTarget
        '
        Me.BtnTarget.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnTarget.Image = CType(resources.GetObject("BtnTarget.Image"), System.Drawing.Image)
        Me.BtnTarget.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnTarget.Name = "BtnTarget"
        Me.BtnTarget.Size = New System.Drawing.Size(90, 22)
        Me.BtnTarget.Text = "Random target"
        '
        'FrmConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 337)
        Me.Controls.Add(Me.TxtConsole)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmConsole"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Debug"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DlgDebug As FolderBrowserDialog
    Friend WithEvents TxtConsole As TextBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents BtnClear As ToolStripButton
    Friend WithEvents BtnHist As ToolStripButton
    Friend WithEvents BtnTarget As ToolStripButton
End Class
