<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report))
        Me.MnuSide = New System.Windows.Forms.ToolStrip()
        Me.BtnContent = New System.Windows.Forms.ToolStripButton()
        Me.BtnFormat = New System.Windows.Forms.ToolStripButton()
        Me.BtnBenchmarks = New System.Windows.Forms.ToolStripButton()
        Me.BtnAdjust = New System.Windows.Forms.ToolStripButton()
        Me.BtnDoc = New System.Windows.Forms.ToolStripButton()
        Me.BtnClose = New System.Windows.Forms.ToolStripButton()
        Me.PrevReport = New System.Windows.Forms.PrintPreviewControl()
        Me.DocReport = New System.Drawing.Printing.PrintDocument()
        Me.MnuTop = New System.Windows.Forms.ToolStrip()
        Me.BtnPrev = New System.Windows.Forms.ToolStripButton()
        Me.BtnZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.BtnZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.BtnNext = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.BtnExport = New System.Windows.Forms.ToolStripButton()
        Me.DlgSaveSpk = New System.Windows.Forms.SaveFileDialog()
        Me.DocLrg = New System.Drawing.Printing.PrintDocument()
        Me.DocWtg = New System.Drawing.Printing.PrintDocument()
        Me.DlgPrint = New System.Windows.Forms.PrintDialog()
        Me.MnuSide.SuspendLayout()
        Me.MnuTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnuSide
        '
        Me.MnuSide.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.MnuSide.Dock = System.Windows.Forms.DockStyle.Left
        Me.MnuSide.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MnuSide.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnContent, Me.BtnFormat, Me.BtnBenchmarks, Me.BtnAdjust, Me.BtnDoc, Me.BtnClose})
        Me.MnuSide.Location = New System.Drawing.Point(0, 0)
        Me.MnuSide.Name = "MnuSide"
        Me.MnuSide.Size = New System.Drawing.Size(165, 610)
        Me.MnuSide.TabIndex = 0
        Me.MnuSide.Text = "ToolStrip1"
        '
        'BtnContent
        '
        Me.BtnContent.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnContent.Image = My.Resources.Resources.Content
        Me.BtnContent.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnContent.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnContent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnContent.Margin = New System.Windows.Forms.Padding(10)
        Me.BtnContent.Name = "BtnContent"
        Me.BtnContent.Padding = New System.Windows.Forms.Padding(5)
        Me.BtnContent.Size = New System.Drawing.Size(142, 80)
        Me.BtnContent.Text = "Content"
        Me.BtnContent.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnFormat
        '
        Me.BtnFormat.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnFormat.Image = My.Resources.Resources.Format
        Me.BtnFormat.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnFormat.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnFormat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnFormat.Margin = New System.Windows.Forms.Padding(10)
        Me.BtnFormat.Name = "BtnFormat"
        Me.BtnFormat.Padding = New System.Windows.Forms.Padding(5)
        Me.BtnFormat.Size = New System.Drawing.Size(142, 82)
        Me.BtnFormat.Text = "Format"
        Me.BtnFormat.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnBenchmarks
        '
        Me.BtnBenchmarks.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnBenchmarks.Image = My.Resources.Resources.Bench
        Me.BtnBenchmarks.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBenchmarks.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnBenchmarks.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnBenchmarks.Margin = New System.Windows.Forms.Padding(10)
        Me.BtnBenchmarks.Name = "BtnBenchmarks"
        Me.BtnBenchmarks.Padding = New System.Windows.Forms.Padding(5)
        Me.BtnBenchmarks.Size = New System.Drawing.Size(142, 80)
        Me.BtnBenchmarks.Text = "Course benchmarks"
        Me.BtnBenchmarks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnAdjust
        '
        Me.BtnAdjust.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnAdjust.Image = My.Resources.Resources.Adjust
        Me.BtnAdjust.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAdjust.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnAdjust.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnAdjust.Margin = New System.Windows.Forms.Padding(10)
        Me.BtnAdjust.Name = "BtnAdjust"
        Me.BtnAdjust.Padding = New System.Windows.Forms.Padding(5)
        Me.BtnAdjust.Size = New System.Drawing.Size(142, 76)
        Me.BtnAdjust.Text = "Reasonable adjustment"
        Me.BtnAdjust.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnDoc
        '
        Me.BtnDoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnDoc.Image = My.Resources.Resources.Docs
        Me.BtnDoc.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDoc.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnDoc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnDoc.Margin = New System.Windows.Forms.Padding(10)
        Me.BtnDoc.Name = "BtnDoc"
        Me.BtnDoc.Padding = New System.Windows.Forms.Padding(5)
        Me.BtnDoc.Size = New System.Drawing.Size(142, 81)
        Me.BtnDoc.Text = "Documentation"
        Me.BtnDoc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnClose
        '
        Me.BtnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnClose.Image = My.Resources.Resources.left
        Me.BtnClose.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnClose.Margin = New System.Windows.Forms.Padding(10)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Padding = New System.Windows.Forms.Padding(5)
        Me.BtnClose.Size = New System.Drawing.Size(142, 72)
        Me.BtnClose.Text = "Close report"
        Me.BtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PrevReport
        '
        Me.PrevReport.AutoZoom = False
        Me.PrevReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrevReport.Document = Me.DocReport
        Me.PrevReport.Location = New System.Drawing.Point(165, 59)
        Me.PrevReport.Name = "PrevReport"
        Me.PrevReport.Size = New System.Drawing.Size(657, 551)
        Me.PrevReport.TabIndex = 1
        Me.PrevReport.Zoom = 0.75R
        '
        'DocReport
        '
        '
        'MnuTop
        '
        Me.MnuTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MnuTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnPrev, Me.BtnZoomIn, Me.BtnZoomOut, Me.BtnNext, Me.ToolStripSeparator1, Me.BtnPrint, Me.BtnExport})
        Me.MnuTop.Location = New System.Drawing.Point(165, 0)
        Me.MnuTop.Name = "MnuTop"
        Me.MnuTop.Size = New System.Drawing.Size(657, 59)
        Me.MnuTop.TabIndex = 2
        Me.MnuTop.Text = "ToolStrip2"
        '
        'BtnPrev
        '
        Me.BtnPrev.Image = My.Resources.Resources.left2
        Me.BtnPrev.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrev.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnPrev.Name = "BtnPrev"
        Me.BtnPrev.Size = New System.Drawing.Size(85, 56)
        Me.BtnPrev.Text = "Previous page"
        Me.BtnPrev.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnZoomIn
        '
        Me.BtnZoomIn.Image = My.Resources.Resources.ZoomIn
        Me.BtnZoomIn.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnZoomIn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnZoomIn.Name = "BtnZoomIn"
        Me.BtnZoomIn.Size = New System.Drawing.Size(56, 56)
        Me.BtnZoomIn.Text = "Zoom in"
        Me.BtnZoomIn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnZoomIn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnZoomOut
        '
        Me.BtnZoomOut.Image = My.Resources.Resources.ZoomOut
        Me.BtnZoomOut.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnZoomOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnZoomOut.Name = "BtnZoomOut"
        Me.BtnZoomOut.Size = New System.Drawing.Size(64, 56)
        Me.BtnZoomOut.Text = "Zoom out"
        Me.BtnZoomOut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnZoomOut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnNext
        '
        Me.BtnNext.Image = My.Resources.Resources.right2
        Me.BtnNext.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(65, 56)
        Me.BtnNext.Text = "Next page"
        Me.BtnNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 59)
        '
        'BtnPrint
        '
        Me.BtnPrint.Image = My.Resources.Resources.print
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(44, 56)
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnExport
        '
        Me.BtnExport.Image = My.Resources.Resources.export
        Me.BtnExport.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnExport.Name = "BtnExport"
        Me.BtnExport.Size = New System.Drawing.Size(45, 56)
        Me.BtnExport.Text = "Export"
        Me.BtnExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DlgSaveSpk
        '
        Me.DlgSaveSpk.DefaultExt = "wav"
        Me.DlgSaveSpk.Filter = "Audio file|*.wav"
        Me.DlgSaveSpk.Title = "Save speaking exercise"
        '
        'DocLrg
        '
        '
        'DocWtg
        '
        '
        'DlgPrint
        '
        Me.DlgPrint.AllowCurrentPage = True
        Me.DlgPrint.AllowSelection = True
        Me.DlgPrint.AllowSomePages = True
        Me.DlgPrint.Document = Me.DocReport
        Me.DlgPrint.UseEXDialog = True
        '
        'Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(822, 610)
        Me.Controls.Add(Me.PrevReport)
        Me.Controls.Add(Me.MnuTop)
        Me.Controls.Add(Me.MnuSide)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Report"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MnuSide.ResumeLayout(False)
        Me.MnuSide.PerformLayout()
        Me.MnuTop.ResumeLayout(False)
        Me.MnuTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MnuSide As ToolStrip
    Friend WithEvents BtnAdjust As ToolStripButton
    Friend WithEvents BtnContent As ToolStripButton
    Friend WithEvents BtnFormat As ToolStripButton
    Friend WithEvents BtnBenchmarks As ToolStripButton
    Friend WithEvents PrevReport As PrintPreviewControl
    Friend WithEvents MnuTop As ToolStrip
    Friend WithEvents BtnPrev As ToolStripButton
    Friend WithEvents BtnZoomIn As ToolStripButton
    Friend WithEvents BtnZoomOut As ToolStripButton
    Friend WithEvents BtnNext As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents BtnPrint As ToolStripButton
    Friend WithEvents BtnDoc As ToolStripButton
    Friend WithEvents DocReport As Printing.PrintDocument
    Friend WithEvents DlgSaveSpk As SaveFileDialog
    Friend WithEvents DocLrg As Printing.PrintDocument
    Friend WithEvents DocWtg As Printing.PrintDocument
    Friend WithEvents BtnExport As ToolStripButton
    Friend WithEvents DlgPrint As PrintDialog
    Friend WithEvents BtnClose As ToolStripButton
End Class
