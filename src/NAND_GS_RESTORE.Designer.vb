<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NAND_GS_RESTORE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NAND_GS_RESTORE))
        Me.pbCreate = New System.Windows.Forms.Button()
        Me.listboxSaves = New System.Windows.Forms.ListBox()
        Me.bntNAND = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtboxNAND = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtboxSaves = New System.Windows.Forms.TextBox()
        Me.btnSaves = New System.Windows.Forms.Button()
        Me.lblSaves = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.listboxRestore = New System.Windows.Forms.ListBox()
        Me.pbAdd = New System.Windows.Forms.Button()
        Me.pbGetSaves = New System.Windows.Forms.Button()
        Me.pbRemove = New System.Windows.Forms.Button()
        Me.pbRestoreSelect = New System.Windows.Forms.Button()
        Me.pbSavesSelect = New System.Windows.Forms.Button()
        Me.pbSavesClear = New System.Windows.Forms.Button()
        Me.pbRestoreClear = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radNormal = New System.Windows.Forms.RadioButton()
        Me.radChannel = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rad113 = New System.Windows.Forms.RadioButton()
        Me.rad85 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbCreate
        '
        Me.pbCreate.Location = New System.Drawing.Point(454, 417)
        Me.pbCreate.Name = "pbCreate"
        Me.pbCreate.Size = New System.Drawing.Size(389, 49)
        Me.pbCreate.TabIndex = 14
        Me.pbCreate.Text = "Create"
        Me.pbCreate.UseVisualStyleBackColor = True
        '
        'listboxSaves
        '
        Me.listboxSaves.FormattingEnabled = True
        Me.listboxSaves.HorizontalScrollbar = True
        Me.listboxSaves.Location = New System.Drawing.Point(12, 176)
        Me.listboxSaves.Name = "listboxSaves"
        Me.listboxSaves.ScrollAlwaysVisible = True
        Me.listboxSaves.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.listboxSaves.Size = New System.Drawing.Size(389, 173)
        Me.listboxSaves.TabIndex = 5
        '
        'bntNAND
        '
        Me.bntNAND.Location = New System.Drawing.Point(807, 63)
        Me.bntNAND.Name = "bntNAND"
        Me.bntNAND.Size = New System.Drawing.Size(36, 20)
        Me.bntNAND.TabIndex = 2
        Me.bntNAND.Text = "..."
        Me.bntNAND.UseVisualStyleBackColor = True
        '
        'txtboxNAND
        '
        Me.txtboxNAND.Location = New System.Drawing.Point(12, 63)
        Me.txtboxNAND.Name = "txtboxNAND"
        Me.txtboxNAND.Size = New System.Drawing.Size(789, 20)
        Me.txtboxNAND.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Location of Extracted NAND Dump:"
        '
        'txtboxSaves
        '
        Me.txtboxSaves.Location = New System.Drawing.Point(12, 106)
        Me.txtboxSaves.Name = "txtboxSaves"
        Me.txtboxSaves.Size = New System.Drawing.Size(789, 20)
        Me.txtboxSaves.TabIndex = 3
        '
        'btnSaves
        '
        Me.btnSaves.Location = New System.Drawing.Point(807, 105)
        Me.btnSaves.Name = "btnSaves"
        Me.btnSaves.Size = New System.Drawing.Size(36, 20)
        Me.btnSaves.TabIndex = 4
        Me.btnSaves.Text = "..."
        Me.btnSaves.UseVisualStyleBackColor = True
        '
        'lblSaves
        '
        Me.lblSaves.AutoSize = True
        Me.lblSaves.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaves.Location = New System.Drawing.Point(12, 87)
        Me.lblSaves.Name = "lblSaves"
        Me.lblSaves.Size = New System.Drawing.Size(162, 15)
        Me.lblSaves.TabIndex = 8
        Me.lblSaves.Text = "Destination for Game Saves:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowDrop = True
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(855, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItem1.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenuItem2.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'listboxRestore
        '
        Me.listboxRestore.FormattingEnabled = True
        Me.listboxRestore.HorizontalScrollbar = True
        Me.listboxRestore.Location = New System.Drawing.Point(454, 176)
        Me.listboxRestore.Name = "listboxRestore"
        Me.listboxRestore.ScrollAlwaysVisible = True
        Me.listboxRestore.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.listboxRestore.Size = New System.Drawing.Size(389, 173)
        Me.listboxRestore.TabIndex = 7
        '
        'pbAdd
        '
        Me.pbAdd.Location = New System.Drawing.Point(407, 176)
        Me.pbAdd.Name = "pbAdd"
        Me.pbAdd.Size = New System.Drawing.Size(41, 23)
        Me.pbAdd.TabIndex = 6
        Me.pbAdd.Text = ">"
        Me.pbAdd.UseVisualStyleBackColor = True
        '
        'pbGetSaves
        '
        Me.pbGetSaves.Location = New System.Drawing.Point(12, 417)
        Me.pbGetSaves.Name = "pbGetSaves"
        Me.pbGetSaves.Size = New System.Drawing.Size(390, 49)
        Me.pbGetSaves.TabIndex = 13
        Me.pbGetSaves.Text = "Get Saves"
        Me.pbGetSaves.UseVisualStyleBackColor = True
        '
        'pbRemove
        '
        Me.pbRemove.Location = New System.Drawing.Point(407, 205)
        Me.pbRemove.Name = "pbRemove"
        Me.pbRemove.Size = New System.Drawing.Size(41, 23)
        Me.pbRemove.TabIndex = 8
        Me.pbRemove.Text = "<"
        Me.pbRemove.UseVisualStyleBackColor = True
        '
        'pbRestoreSelect
        '
        Me.pbRestoreSelect.Location = New System.Drawing.Point(454, 383)
        Me.pbRestoreSelect.Name = "pbRestoreSelect"
        Me.pbRestoreSelect.Size = New System.Drawing.Size(87, 23)
        Me.pbRestoreSelect.TabIndex = 11
        Me.pbRestoreSelect.Text = "Select All"
        Me.pbRestoreSelect.UseVisualStyleBackColor = True
        '
        'pbSavesSelect
        '
        Me.pbSavesSelect.Location = New System.Drawing.Point(12, 383)
        Me.pbSavesSelect.Name = "pbSavesSelect"
        Me.pbSavesSelect.Size = New System.Drawing.Size(89, 23)
        Me.pbSavesSelect.TabIndex = 9
        Me.pbSavesSelect.Text = "Select All"
        Me.pbSavesSelect.UseVisualStyleBackColor = True
        '
        'pbSavesClear
        '
        Me.pbSavesClear.Location = New System.Drawing.Point(107, 383)
        Me.pbSavesClear.Name = "pbSavesClear"
        Me.pbSavesClear.Size = New System.Drawing.Size(89, 23)
        Me.pbSavesClear.TabIndex = 10
        Me.pbSavesClear.Text = "Clear Selection"
        Me.pbSavesClear.UseVisualStyleBackColor = True
        '
        'pbRestoreClear
        '
        Me.pbRestoreClear.Location = New System.Drawing.Point(547, 383)
        Me.pbRestoreClear.Name = "pbRestoreClear"
        Me.pbRestoreClear.Size = New System.Drawing.Size(87, 23)
        Me.pbRestoreClear.TabIndex = 12
        Me.pbRestoreClear.Text = "Clear Selection"
        Me.pbRestoreClear.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 472)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(831, 23)
        Me.ProgressBar1.TabIndex = 22
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.hdlogo
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel2.Location = New System.Drawing.Point(584, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(229, 35)
        Me.Panel2.TabIndex = 24
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.banner1
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel1.Location = New System.Drawing.Point(228, 133)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 39)
        Me.Panel1.TabIndex = 23
        '
        'radNormal
        '
        Me.radNormal.AutoSize = True
        Me.radNormal.Checked = True
        Me.radNormal.Location = New System.Drawing.Point(6, 19)
        Me.radNormal.Name = "radNormal"
        Me.radNormal.Size = New System.Drawing.Size(91, 17)
        Me.radNormal.TabIndex = 25
        Me.radNormal.TabStop = True
        Me.radNormal.Text = "Normal Saves"
        Me.radNormal.UseVisualStyleBackColor = True
        '
        'radChannel
        '
        Me.radChannel.AutoSize = True
        Me.radChannel.Location = New System.Drawing.Point(97, 19)
        Me.radChannel.Name = "radChannel"
        Me.radChannel.Size = New System.Drawing.Size(97, 17)
        Me.radChannel.TabIndex = 26
        Me.radChannel.Text = "Channel Saves"
        Me.radChannel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radNormal)
        Me.GroupBox2.Controls.Add(Me.radChannel)
        Me.GroupBox2.Location = New System.Drawing.Point(202, 366)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 45)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Save Options"
        '
        'rad113
        '
        Me.rad113.AutoSize = True
        Me.rad113.Checked = True
        Me.rad113.Location = New System.Drawing.Point(6, 19)
        Me.rad113.Name = "rad113"
        Me.rad113.Size = New System.Drawing.Size(69, 17)
        Me.rad113.TabIndex = 0
        Me.rad113.TabStop = True
        Me.rad113.Text = "Rev113+"
        Me.rad113.UseVisualStyleBackColor = True
        '
        'rad85
        '
        Me.rad85.AutoSize = True
        Me.rad85.Location = New System.Drawing.Point(99, 19)
        Me.rad85.Name = "rad85"
        Me.rad85.Size = New System.Drawing.Size(57, 17)
        Me.rad85.TabIndex = 1
        Me.rad85.Text = "Rev85"
        Me.rad85.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.GroupBox1.Controls.Add(Me.rad85)
        Me.GroupBox1.Controls.Add(Me.rad113)
        Me.GroupBox1.Location = New System.Drawing.Point(644, 369)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(199, 45)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Manager Options"
        '
        'NAND_GS_RESTORE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 504)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.pbRestoreClear)
        Me.Controls.Add(Me.pbSavesClear)
        Me.Controls.Add(Me.pbSavesSelect)
        Me.Controls.Add(Me.pbRestoreSelect)
        Me.Controls.Add(Me.pbRemove)
        Me.Controls.Add(Me.pbGetSaves)
        Me.Controls.Add(Me.pbAdd)
        Me.Controls.Add(Me.listboxRestore)
        Me.Controls.Add(Me.lblSaves)
        Me.Controls.Add(Me.txtboxSaves)
        Me.Controls.Add(Me.btnSaves)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtboxNAND)
        Me.Controls.Add(Me.bntNAND)
        Me.Controls.Add(Me.listboxSaves)
        Me.Controls.Add(Me.pbCreate)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "NAND_GS_RESTORE"
        Me.Text = "NAND Gamesave Restore"
        Me.TransparencyKey = System.Drawing.Color.Red
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbCreate As System.Windows.Forms.Button
    Friend WithEvents listboxSaves As System.Windows.Forms.ListBox
    Friend WithEvents bntNAND As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtboxNAND As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtboxSaves As System.Windows.Forms.TextBox
    Friend WithEvents btnSaves As System.Windows.Forms.Button
    Friend WithEvents lblSaves As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbAdd As System.Windows.Forms.Button
    Friend WithEvents pbGetSaves As System.Windows.Forms.Button
    Friend WithEvents pbRemove As System.Windows.Forms.Button
    Friend WithEvents pbRestoreSelect As System.Windows.Forms.Button
    Friend WithEvents pbSavesSelect As System.Windows.Forms.Button
    Friend WithEvents pbSavesClear As System.Windows.Forms.Button
    Friend WithEvents pbRestoreClear As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents radChannel As System.Windows.Forms.RadioButton
    Friend WithEvents listboxRestore As System.Windows.Forms.ListBox
    Friend WithEvents radNormal As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rad113 As System.Windows.Forms.RadioButton
    Friend WithEvents rad85 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

End Class
