<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ADConfig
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ADConfig))
		Me.lblLine = New System.Windows.Forms.Label
		Me.ToolStrip = New System.Windows.Forms.ToolStrip
		Me.cmdPrvw = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
		Me.cmdExt = New System.Windows.Forms.ToolStripButton
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
		Me.txtMessage = New System.Windows.Forms.ToolStripStatusLabel
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.FindGrid = New System.Windows.Forms.DataGridView
		Me.Panel5 = New System.Windows.Forms.Panel
		Me.Label1 = New System.Windows.Forms.Label
		Me.FindString = New System.Windows.Forms.TextBox
		Me.Panel4 = New System.Windows.Forms.Panel
		Me.BDel = New System.Windows.Forms.Button
		Me.btnRefresh = New System.Windows.Forms.Button
		Me.BEdt = New System.Windows.Forms.Button
		Me.BAdd = New System.Windows.Forms.Button
		Me.ToolStrip.SuspendLayout
		Me.StatusStrip1.SuspendLayout
		Me.TabControl1.SuspendLayout
		Me.TabPage1.SuspendLayout
		Me.Panel1.SuspendLayout
		CType(Me.FindGrid,System.ComponentModel.ISupportInitialize).BeginInit
		Me.Panel4.SuspendLayout
		Me.SuspendLayout
		'
		'lblLine
		'
		Me.lblLine.BackColor = System.Drawing.Color.Navy
		Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblLine.Location = New System.Drawing.Point(0, 36)
		Me.lblLine.Name = "lblLine"
		Me.lblLine.Size = New System.Drawing.Size(938, 3)
		Me.lblLine.TabIndex = 1
		Me.lblLine.Text = "Label1"
		'
		'ToolStrip
		'
		Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrvw, Me.ToolStripSeparator10, Me.cmdExt})
		Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip.Name = "ToolStrip"
		Me.ToolStrip.Size = New System.Drawing.Size(938, 36)
		Me.ToolStrip.TabIndex = 0
		Me.ToolStrip.TabStop = true
		Me.ToolStrip.Text = "ToolStrip"
		'
		'cmdPrvw
		'
		Me.cmdPrvw.AutoSize = false
		Me.cmdPrvw.Image = CType(resources.GetObject("cmdPrvw.Image"),System.Drawing.Image)
		Me.cmdPrvw.ImageTransparentColor = System.Drawing.Color.Black
		Me.cmdPrvw.Name = "cmdPrvw"
		Me.cmdPrvw.Size = New System.Drawing.Size(50, 33)
		Me.cmdPrvw.Tag = "F01-07"
		Me.cmdPrvw.Text = "Pre&view"
		Me.cmdPrvw.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'ToolStripSeparator10
		'
		Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
		Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 36)
		'
		'cmdExt
		'
		Me.cmdExt.AutoSize = false
		Me.cmdExt.Image = CType(resources.GetObject("cmdExt.Image"),System.Drawing.Image)
		Me.cmdExt.ImageTransparentColor = System.Drawing.Color.Black
		Me.cmdExt.Name = "cmdExt"
		Me.cmdExt.Size = New System.Drawing.Size(40, 33)
		Me.cmdExt.Tag = "F01-03"
		Me.cmdExt.Text = "&Close"
		Me.cmdExt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtMessage})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 550)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
		Me.StatusStrip1.Size = New System.Drawing.Size(938, 22)
		Me.StatusStrip1.TabIndex = 5
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'txtMessage
		'
		Me.txtMessage.ForeColor = System.Drawing.Color.Red
		Me.txtMessage.Name = "txtMessage"
		Me.txtMessage.Size = New System.Drawing.Size(53, 17)
		Me.txtMessage.Text = "Message"
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TabControl1.Location = New System.Drawing.Point(0, 39)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(938, 511)
		Me.TabControl1.TabIndex = 0
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.Panel1)
		Me.TabPage1.Controls.Add(Me.Panel5)
		Me.TabPage1.Controls.Add(Me.Panel4)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(930, 485)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Transaction"
		Me.TabPage1.UseVisualStyleBackColor = true
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.LightGray
		Me.Panel1.Controls.Add(Me.FindGrid)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel1.Location = New System.Drawing.Point(3, 48)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(924, 372)
		Me.Panel1.TabIndex = 10
		'
		'FindGrid
		'
		Me.FindGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.FindGrid.Dock = System.Windows.Forms.DockStyle.Fill
		Me.FindGrid.Location = New System.Drawing.Point(0, 0)
		Me.FindGrid.Name = "FindGrid"
		Me.FindGrid.Size = New System.Drawing.Size(924, 372)
		Me.FindGrid.TabIndex = 309
		'
		'Panel5
		'
		Me.Panel5.BackColor = System.Drawing.Color.Lavender
		Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel5.Location = New System.Drawing.Point(3, 420)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(924, 62)
		Me.Panel5.TabIndex = 9
		'
		'Label1
		'
		Me.Label1.AutoSize = true
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label1.Location = New System.Drawing.Point(397, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(76, 13)
		Me.Label1.TabIndex = 340
		Me.Label1.Text = "Find String :"
		'
		'FindString
		'
		Me.FindString.BackColor = System.Drawing.Color.White
		Me.FindString.Location = New System.Drawing.Point(478, 11)
		Me.FindString.Name = "FindString"
		Me.FindString.Size = New System.Drawing.Size(302, 20)
		Me.FindString.TabIndex = 341
		'
		'Panel4
		'
		Me.Panel4.BackColor = System.Drawing.Color.Lavender
		Me.Panel4.Controls.Add(Me.Label1)
		Me.Panel4.Controls.Add(Me.BDel)
		Me.Panel4.Controls.Add(Me.FindString)
		Me.Panel4.Controls.Add(Me.btnRefresh)
		Me.Panel4.Controls.Add(Me.BEdt)
		Me.Panel4.Controls.Add(Me.BAdd)
		Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel4.Location = New System.Drawing.Point(3, 3)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(924, 45)
		Me.Panel4.TabIndex = 5
		'
		'BDel
		'
		Me.BDel.BackColor = System.Drawing.Color.WhiteSmoke
		Me.BDel.Location = New System.Drawing.Point(204, 5)
		Me.BDel.Name = "BDel"
		Me.BDel.Size = New System.Drawing.Size(93, 30)
		Me.BDel.TabIndex = 340
		Me.BDel.TabStop = false
		Me.BDel.Text = "&DeleteRecord"
		Me.BDel.UseVisualStyleBackColor = false
		'
		'btnRefresh
		'
		Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"),System.Drawing.Image)
		Me.btnRefresh.Location = New System.Drawing.Point(882, 7)
		Me.btnRefresh.Name = "btnRefresh"
		Me.btnRefresh.Size = New System.Drawing.Size(37, 27)
		Me.btnRefresh.TabIndex = 339
		Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.btnRefresh.UseVisualStyleBackColor = true
		'
		'BEdt
		'
		Me.BEdt.BackColor = System.Drawing.Color.WhiteSmoke
		Me.BEdt.Location = New System.Drawing.Point(105, 5)
		Me.BEdt.Name = "BEdt"
		Me.BEdt.Size = New System.Drawing.Size(93, 30)
		Me.BEdt.TabIndex = 337
		Me.BEdt.TabStop = false
		Me.BEdt.Text = "&Edit-Record"
		Me.BEdt.UseVisualStyleBackColor = false
		'
		'BAdd
		'
		Me.BAdd.BackColor = System.Drawing.Color.WhiteSmoke
		Me.BAdd.Location = New System.Drawing.Point(5, 5)
		Me.BAdd.Name = "BAdd"
		Me.BAdd.Size = New System.Drawing.Size(94, 30)
		Me.BAdd.TabIndex = 338
		Me.BAdd.TabStop = false
		Me.BAdd.Text = "&Add-Row"
		Me.BAdd.UseVisualStyleBackColor = false
		'
		'ADConfig
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(938, 572)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.lblLine)
		Me.Controls.Add(Me.ToolStrip)
		Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
		Me.KeyPreview = true
		Me.Name = "ADConfig"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ToolStrip.ResumeLayout(false)
		Me.ToolStrip.PerformLayout
		Me.StatusStrip1.ResumeLayout(false)
		Me.StatusStrip1.PerformLayout
		Me.TabControl1.ResumeLayout(false)
		Me.TabPage1.ResumeLayout(false)
		Me.Panel1.ResumeLayout(false)
		CType(Me.FindGrid,System.ComponentModel.ISupportInitialize).EndInit
		Me.Panel4.ResumeLayout(false)
		Me.Panel4.PerformLayout
		Me.ResumeLayout(false)
		Me.PerformLayout

End Sub
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdPrvw As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExt As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BAdd As System.Windows.Forms.Button
    Friend WithEvents BEdt As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FindGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FindString As System.Windows.Forms.TextBox
    Friend WithEvents BDel As System.Windows.Forms.Button

End Class
