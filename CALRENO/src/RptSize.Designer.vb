<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptSize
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnSml = New System.Windows.Forms.Button()
        Me.BtnMed = New System.Windows.Forms.Button()
        Me.BtnLrg = New System.Windows.Forms.Button()
        Me.BtnCust = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BtnSml, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnMed, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnLrg, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnCust, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BtnSml
        '
        Me.BtnSml.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSml.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnSml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSml.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSml.Image = My.Resources.Resources.prntSml
        Me.BtnSml.Name = "BtnSml"
        Me.BtnSml.TabIndex = 0
        Me.BtnSml.Text = "Small"
        Me.BtnSml.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnSml.UseVisualStyleBackColor = True
        '
        'BtnMed
        '
        Me.BtnMed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnMed.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnMed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnMed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMed.Image = My.Resources.Resources.prntMed
        Me.BtnMed.Name = "BtnMed"
        Me.BtnMed.TabIndex = 1
        Me.BtnMed.Text = "Medium"
        Me.BtnMed.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnMed.UseVisualStyleBackColor = True
        '
        'BtnLrg
        '
        Me.BtnLrg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnLrg.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnLrg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnLrg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnLrg.Image = My.Resources.Resources.PrntLrg
        Me.BtnLrg.Name = "BtnLrg"
        Me.BtnLrg.TabIndex = 2
        Me.BtnLrg.Text = "Large"
        Me.BtnLrg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnLrg.UseVisualStyleBackColor = True
        '
        'BtnCust
        '
        Me.BtnCust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCust.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnCust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnCust.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCust.Image = My.Resources.Resources.prntCust
        Me.BtnCust.Name = "BtnCust"
        Me.BtnCust.TabIndex = 3
        Me.BtnCust.Text = "Custom"
        Me.BtnCust.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnCust.UseVisualStyleBackColor = True
        '
        'RptSize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(600, 200)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RptSize"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report size"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents BtnSml As Button
    Friend WithEvents BtnMed As Button
    Friend WithEvents BtnLrg As Button
    Friend WithEvents BtnCust As Button
End Class
