<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmBenchmarks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBenchmarks))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SIT10122 - Certificate I in Tourism (Australian Indigenous Culture)")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SIT20122 - Certificate II in Tourism")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SIT30122 - Certificate III in Tourism")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tourism", 0, 0, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HLT20113 - Certificate II in Aboriginal and/or Torres Strait Islander Primary Health Care")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HLT30113 - Certificate III in Aboriginal and/or Torres Strait Islander Primary Health Care ")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Health", 1, 1, New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("AHC21020 - Certificate II in Conservation and Ecosystem Management")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("AHC31516 - Certificate III in Indigenous Land Management")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Land Management", 2, 2, New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("RII20920 - Certificate II in Drilling Operations")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("RII20620 - Certificate II in Mining/Field Exploration")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("RII20520 - Certificate II in Resource Processing")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mining", 3, 3, New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12, TreeNode13})
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("FSK10119 - Certificate I in Access to Vocational Pathways")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("FSK10219 - Certificate I in Skills for Vocational Pathways ")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HLT20113 - Certificate II in Aboriginal and/or Torres Strait Islander Primary Health Ca" &
        "re ")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Education", 4, 4, New System.Windows.Forms.TreeNode() {TreeNode15, TreeNode16, TreeNode17})
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Community Services", 5, 5)
        Me.MnuBenchmark = New System.Windows.Forms.ToolStrip()
        Me.BtnAdd = New System.Windows.Forms.ToolStripButton()
        Me.BtnEdit = New System.Windows.Forms.ToolStripButton()
        Me.BtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnDefault = New System.Windows.Forms.ToolStripButton()
        Me.TrBenchmark = New System.Windows.Forms.TreeView()
        Me.ImgLstCareer = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.TblButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnNo = New System.Windows.Forms.Button()
        Me.MnuBenchmark.SuspendLayout()
        Me.TblButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnuBenchmark
        '
        Me.MnuBenchmark.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MnuBenchmark.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnAdd, Me.BtnEdit, Me.BtnDelete, Me.ToolStripSeparator1, Me.BtnDefault})
        Me.MnuBenchmark.Location = New System.Drawing.Point(0, 0)
        Me.MnuBenchmark.Name = "MnuBenchmark"
        Me.MnuBenchmark.Size = New System.Drawing.Size(710, 54)
        Me.MnuBenchmark.TabIndex = 0
        Me.MnuBenchmark.Text = "ToolStrip1"
        '
        'BtnAdd
        '
        Me.BtnAdd.Enabled = False
        Me.BtnAdd.Image = My.Resources.Resources.add
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(96, 51)
        Me.BtnAdd.Text = "Add new course"
        Me.BtnAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnEdit
        '
        Me.BtnEdit.Enabled = False
        Me.BtnEdit.Image = My.Resources.Resources.edit
        Me.BtnEdit.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(69, 51)
        Me.BtnEdit.Text = "Edit course"
        Me.BtnEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnDelete
        '
        Me.BtnDelete.Enabled = False
        Me.BtnDelete.Image = My.Resources.Resources.remove
        Me.BtnDelete.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(82, 51)
        Me.BtnDelete.Text = "Delete course"
        Me.BtnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'BtnDefault
        '
        Me.BtnDefault.Enabled = False
        Me.BtnDefault.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDefault.Image = CType(resources.GetObject("BtnDefault.Image"), System.Drawing.Image)
        Me.BtnDefault.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnDefault.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnDefault.Name = "BtnDefault"
        Me.BtnDefault.Size = New System.Drawing.Size(173, 51)
        Me.BtnDefault.Text = "Set as default benchmark"
        '
        'TrBenchmark
        '
        Me.TrBenchmark.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrBenchmark.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrBenchmark.ImageIndex = 0
        Me.TrBenchmark.ImageList = Me.ImgLstCareer
        Me.TrBenchmark.ItemHeight = 32
        Me.TrBenchmark.Location = New System.Drawing.Point(0, 54)
        Me.TrBenchmark.Margin = New System.Windows.Forms.Padding(4)
        Me.TrBenchmark.Name = "TrBenchmark"
        TreeNode1.ImageIndex = 4
        TreeNode1.Name = "nT1"
        TreeNode1.Text = "SIT10122 - Certificate I in Tourism (Australian Indigenous Culture)"
        TreeNode2.ImageIndex = 4
        TreeNode2.Name = "nT2"
        TreeNode2.Text = "SIT20122 - Certificate II in Tourism"
        TreeNode3.ImageIndex = 4
        TreeNode3.Name = "nT3"
        TreeNode3.Text = "SIT30122 - Certificate III in Tourism"
        TreeNode4.ImageIndex = 0
        TreeNode4.Name = "nTourism"
        TreeNode4.SelectedImageIndex = 0
        TreeNode4.Text = "Tourism"
        TreeNode5.ImageIndex = 1
        TreeNode5.Name = "nH1"
        TreeNode5.Text = "HLT20113 - Certificate II in Aboriginal and/or Torres Strait Islander Primary Health" &
    " Care"
        TreeNode6.ImageIndex = 1
        TreeNode6.Name = "nH2"
        TreeNode6.Text = "HLT30113 - Certificate III in Aboriginal and/or Torres Strait Islander Primary Health" &
    " Care "
        TreeNode7.ImageIndex = 1
        TreeNode7.Name = "nHealth"
        TreeNode7.SelectedImageIndex = 1
        TreeNode7.Text = "Health"
        TreeNode8.ImageIndex = 2
        TreeNode8.Name = "nL1"
        TreeNode8.Text = "AHC21020 - Certificate II in Conservation and Ecosystem Management"
        TreeNode9.ImageIndex = 2
        TreeNode9.Name = "nL2"
        TreeNode9.Text = "AHC31516 - Certificate III in Indigenous Land Management"
        TreeNode10.ImageIndex = 2
        TreeNode10.Name = "nLM"
        TreeNode10.SelectedImageIndex = 2
        TreeNode10.Text = "Land Management"
        TreeNode11.ImageIndex = 3
        TreeNode11.Name = "nM1"
        TreeNode11.Text = "RII20920 - Certificate II in Drilling Operations"
        TreeNode12.ImageIndex = 3
        TreeNode12.Name = "nM2"
        TreeNode12.Text = "RII20620 - Certificate II in Mining/Field Exploration"
        TreeNode13.ImageIndex = 3
        TreeNode13.Name = "nM3"
        TreeNode13.Text = "RII20520 - Certificate II in Resource Processing"
        TreeNode14.ImageIndex = 3
        TreeNode14.Name = "nMining"
        TreeNode14.SelectedImageIndex = 3
        TreeNode14.Text = "Mining"
        TreeNode15.Name = "nE1"
        TreeNode15.Text = "FSK10119 - Certificate I in Access to Vocational Pathways"
        TreeNode16.Name = "nE2"
        TreeNode16.Text = "FSK10219 - Certificate I in Skills for Vocational Pathways "
        TreeNode17.Name = "nE3"
        TreeNode17.Text = "HLT20113 - Certificate II in Aboriginal and/or Torres Strait Islander Primary Health" &
    " Care "
        TreeNode18.ImageIndex = 4
        TreeNode18.Name = "nEdu"
        TreeNode18.SelectedImageIndex = 4
        TreeNode18.Text = "Education"
        TreeNode19.ImageIndex = 5
        TreeNode19.Name = "nComm"
        TreeNode19.SelectedImageIndex = 5
        TreeNode19.Text = "Community Services"
        Me.TrBenchmark.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode7, TreeNode10, TreeNode14, TreeNode18, TreeNode19})
        Me.TrBenchmark.SelectedImageIndex = 0
        Me.TrBenchmark.Size = New System.Drawing.Size(710, 390)
        Me.TrBenchmark.TabIndex = 1
        '
        'ImgLstCareer
        '
        Me.ImgLstCareer.ImageStream = CType(resources.GetObject("ImgLstCareer.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstCareer.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstCareer.Images.SetKeyName(0, "Tourism.png")
        Me.ImgLstCareer.Images.SetKeyName(1, "Health.png")
        Me.ImgLstCareer.Images.SetKeyName(2, "Land management.png")
        Me.ImgLstCareer.Images.SetKeyName(3, "Mining.png")
        Me.ImgLstCareer.Images.SetKeyName(4, "Education.png")
        Me.ImgLstCareer.Images.SetKeyName(5, "House.png")
        Me.ImgLstCareer.Images.SetKeyName(6, "DotOn2.png")
        Me.ImgLstCareer.Images.SetKeyName(7, "DotOff2.png")
        '
        'BtnOk
        '
        Me.BtnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnOk.Enabled = False
        Me.BtnOk.Image = My.Resources.Resources.ok
        Me.BtnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnOk.Location = New System.Drawing.Point(3, 3)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(349, 40)
        Me.BtnOk.TabIndex = 2
        Me.BtnOk.Text = "Apply benchmark"
        Me.BtnOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'TblButtons
        '
        Me.TblButtons.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.TblButtons.ColumnCount = 2
        Me.TblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblButtons.Controls.Add(Me.BtnNo, 1, 0)
        Me.TblButtons.Controls.Add(Me.BtnOk, 0, 0)
        Me.TblButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TblButtons.Location = New System.Drawing.Point(0, 444)
        Me.TblButtons.Name = "TblButtons"
        Me.TblButtons.RowCount = 1
        Me.TblButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblButtons.Size = New System.Drawing.Size(710, 46)
        Me.TblButtons.TabIndex = 3
        '
        'BtnNo
        '
        Me.BtnNo.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnNo.Image = My.Resources.Resources.remove
        Me.BtnNo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnNo.Location = New System.Drawing.Point(358, 3)
        Me.BtnNo.Name = "BtnNo"
        Me.BtnNo.Size = New System.Drawing.Size(349, 40)
        Me.BtnNo.TabIndex = 3
        Me.BtnNo.Text = "No benchmark"
        Me.BtnNo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnNo.UseVisualStyleBackColor = True
        '
        'FrmBenchmarks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 490)
        Me.Controls.Add(Me.TrBenchmark)
        Me.Controls.Add(Me.TblButtons)
        Me.Controls.Add(Me.MnuBenchmark)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmBenchmarks"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select course benchmark"
        Me.MnuBenchmark.ResumeLayout(False)
        Me.MnuBenchmark.PerformLayout()
        Me.TblButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MnuBenchmark As ToolStrip
    Friend WithEvents TrBenchmark As TreeView
    Friend WithEvents BtnAdd As ToolStripButton
    Friend WithEvents BtnEdit As ToolStripButton
    Friend WithEvents BtnDelete As ToolStripButton
    Friend WithEvents BtnOk As Button
    Friend WithEvents ImgLstCareer As ImageList
    Friend WithEvents TblButtons As TableLayoutPanel
    Friend WithEvents BtnNo As Button
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents BtnDefault As ToolStripButton
End Class
