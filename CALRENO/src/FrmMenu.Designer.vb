<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenu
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMenu))
        Me.MenuButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnSettings = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnMenu = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.PnlWhole = New System.Windows.Forms.Panel()
        Me.MainScreen = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.DlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.DlgLoad = New System.Windows.Forms.OpenFileDialog()
        Me.TimerSpk = New System.Windows.Forms.Timer(Me.components)
        Me.MenuButtons.SuspendLayout()
        Me.PnlWhole.SuspendLayout()
        CType(Me.MainScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuButtons
        '
        Me.MenuButtons.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MenuButtons.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.MenuButtons.ColumnCount = 5
        Me.MenuButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.MenuButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.MenuButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.MenuButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.MenuButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.MenuButtons.Controls.Add(Me.BtnSave, 0, 0)
        Me.MenuButtons.Controls.Add(Me.BtnSettings, 0, 0)
        Me.MenuButtons.Controls.Add(Me.BtnBack, 0, 0)
        Me.MenuButtons.Controls.Add(Me.BtnMenu, 2, 0)
        Me.MenuButtons.Controls.Add(Me.BtnNext, 4, 0)
        Me.MenuButtons.Location = New System.Drawing.Point(14, 437)
        Me.MenuButtons.Margin = New System.Windows.Forms.Padding(4)
        Me.MenuButtons.Name = "MenuButtons"
        Me.MenuButtons.RowCount = 1
        Me.MenuButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MenuButtons.Size = New System.Drawing.Size(850, 87)
        Me.MenuButtons.TabIndex = 0
        Me.MenuButtons.Visible = False
        '
        'BtnSave
        '
        Me.BtnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSave.Image = My.Resources.Resources.save
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSave.Location = New System.Drawing.Point(344, 4)
        Me.BtnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(162, 79)
        Me.BtnSave.TabIndex = 4
        Me.BtnSave.TabStop = False
        Me.BtnSave.Text = "Save"
        Me.BtnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnSettings
        '
        Me.BtnSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSettings.Image = My.Resources.Resources.settings
        Me.BtnSettings.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSettings.Location = New System.Drawing.Point(174, 4)
        Me.BtnSettings.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSettings.Name = "BtnSettings"
        Me.BtnSettings.Size = New System.Drawing.Size(162, 79)
        Me.BtnSettings.TabIndex = 3
        Me.BtnSettings.TabStop = False
        Me.BtnSettings.Text = "Settings"
        Me.BtnSettings.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnSettings.UseVisualStyleBackColor = False
        '
        'BtnBack
        '
        Me.BtnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnBack.Enabled = False
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBack.Image = My.Resources.Resources.left
        Me.BtnBack.Location = New System.Drawing.Point(4, 4)
        Me.BtnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(162, 79)
        Me.BtnBack.TabIndex = 1
        Me.BtnBack.TabStop = False
        Me.BtnBack.Text = "Back"
        Me.BtnBack.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnBack.UseVisualStyleBackColor = False
        '
        'BtnMenu
        '
        Me.BtnMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BtnMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMenu.Image = My.Resources.Resources.menu
        Me.BtnMenu.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnMenu.Location = New System.Drawing.Point(514, 4)
        Me.BtnMenu.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnMenu.Name = "BtnMenu"
        Me.BtnMenu.Size = New System.Drawing.Size(162, 79)
        Me.BtnMenu.TabIndex = 2
        Me.BtnMenu.TabStop = False
        Me.BtnMenu.Text = "Menu"
        Me.BtnMenu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnMenu.UseVisualStyleBackColor = False
        '
        'BtnNext
        '
        Me.BtnNext.BackColor = System.Drawing.Color.Gray
        Me.BtnNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnNext.Enabled = False
        Me.BtnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNext.Image = My.Resources.Resources.right
        Me.BtnNext.Location = New System.Drawing.Point(684, 4)
        Me.BtnNext.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(162, 79)
        Me.BtnNext.TabIndex = 0
        Me.BtnNext.TabStop = False
        Me.BtnNext.Text = "Next"
        Me.BtnNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnNext.UseVisualStyleBackColor = False
        '
        'PnlWhole
        '
        Me.PnlWhole.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PnlWhole.BackColor = System.Drawing.Color.Transparent
        Me.PnlWhole.Controls.Add(Me.MainScreen)
        Me.PnlWhole.Controls.Add(Me.MenuButtons)
        Me.PnlWhole.Location = New System.Drawing.Point(35, 32)
        Me.PnlWhole.Name = "PnlWhole"
        Me.PnlWhole.Size = New System.Drawing.Size(879, 531)
        Me.PnlWhole.TabIndex = 2
        '
        'MainScreen
        '
        Me.MainScreen.AllowExternalDrop = False
        Me.MainScreen.BackColor = System.Drawing.Color.Black
        Me.MainScreen.CreationProperties = Nothing
        Me.MainScreen.DefaultBackgroundColor = System.Drawing.Color.White
        Me.MainScreen.Location = New System.Drawing.Point(144, 49)
        Me.MainScreen.Name = "MainScreen"
        Me.MainScreen.Size = New System.Drawing.Size(576, 346)
        Me.MainScreen.TabIndex = 1
        Me.MainScreen.ZoomFactor = 1.0R
        '
        'DlgSave
        '
        Me.DlgSave.DefaultExt = "lln"
        Me.DlgSave.FileName = "Assessmentdd"
        Me.DlgSave.Filter = "CALRENO Assessment|*.lln"
        Me.DlgSave.Title = "Save assessment"
        '
        'DlgLoad
        '
        Me.DlgLoad.DefaultExt = "lln"
        Me.DlgLoad.FileName = "Assessment"
        Me.DlgLoad.Filter = "CALRENO Assessment|*.lln"
        Me.DlgLoad.Title = "Load assessment"
        '
        'TimerSpk
        '
        Me.TimerSpk.Interval = 60000
        '
        'FrmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(954, 589)
        Me.Controls.Add(Me.PnlWhole)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(500, 375)
        Me.Name = "FrmMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CALRENO v1.13"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuButtons.ResumeLayout(False)
        Me.PnlWhole.ResumeLayout(False)
        CType(Me.MainScreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuButtons As TableLayoutPanel
    Friend WithEvents BtnMenu As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents BtnNext As Button
    Friend WithEvents BtnSettings As Button
    Friend WithEvents PnlWhole As Panel
    Friend WithEvents DlgSave As SaveFileDialog
    Friend WithEvents DlgLoad As OpenFileDialog
    Friend WithEvents BtnSave As Button
    Friend WithEvents TimerSpk As Timer
    Friend WithEvents MainScreen As Microsoft.Web.WebView2.WinForms.WebView2
End Class
