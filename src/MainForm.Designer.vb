<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.tcon = New System.Windows.Forms.TabControl()
        Me.tpPT = New System.Windows.Forms.TabPage()
        Me.tpUP = New System.Windows.Forms.TabPage()
        Me.tpO = New System.Windows.Forms.TabPage()
        Me.tpSys = New System.Windows.Forms.TabPage()
        Me.tpStart = New System.Windows.Forms.TabPage()
        Me.tpUWP = New System.Windows.Forms.TabPage()
        Me.tpGaming = New System.Windows.Forms.TabPage()
        Me.tpSched = New System.Windows.Forms.TabPage()
        Me.tpDS = New System.Windows.Forms.TabPage()
        Me.tpContext = New System.Windows.Forms.TabPage()
        Me.tpOther = New System.Windows.Forms.TabPage()
        Me.tpOutput = New System.Windows.Forms.TabPage()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSaveAsRb = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOutputRb = New System.Windows.Forms.Button()
        Me.btnSaveRb = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSaveAs = New System.Windows.Forms.Button()
        Me.btnOutput = New System.Windows.Forms.Button()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OppositeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tcon.SuspendLayout()
        Me.tpOutput.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcon
        '
        Me.tcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tcon.Controls.Add(Me.tpPT)
        Me.tcon.Controls.Add(Me.tpUP)
        Me.tcon.Controls.Add(Me.tpO)
        Me.tcon.Controls.Add(Me.tpSys)
        Me.tcon.Controls.Add(Me.tpStart)
        Me.tcon.Controls.Add(Me.tpUWP)
        Me.tcon.Controls.Add(Me.tpGaming)
        Me.tcon.Controls.Add(Me.tpSched)
        Me.tcon.Controls.Add(Me.tpDS)
        Me.tcon.Controls.Add(Me.tpContext)
        Me.tcon.Controls.Add(Me.tpOther)
        Me.tcon.Controls.Add(Me.tpOutput)
        Me.tcon.Location = New System.Drawing.Point(0, 25)
        Me.tcon.Name = "tcon"
        Me.tcon.SelectedIndex = 0
        Me.tcon.Size = New System.Drawing.Size(1236, 428)
        Me.tcon.TabIndex = 0
        '
        'tpPT
        '
        Me.tpPT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpPT.Location = New System.Drawing.Point(4, 22)
        Me.tpPT.Name = "tpPT"
        Me.tpPT.Size = New System.Drawing.Size(1228, 402)
        Me.tpPT.TabIndex = 5
        Me.tpPT.Text = "Privacy & Telemetry"
        '
        'tpUP
        '
        Me.tpUP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpUP.Location = New System.Drawing.Point(4, 22)
        Me.tpUP.Name = "tpUP"
        Me.tpUP.Size = New System.Drawing.Size(1228, 402)
        Me.tpUP.TabIndex = 6
        Me.tpUP.Text = "UI & Personal"
        '
        'tpO
        '
        Me.tpO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpO.Location = New System.Drawing.Point(4, 22)
        Me.tpO.Name = "tpO"
        Me.tpO.Padding = New System.Windows.Forms.Padding(3)
        Me.tpO.Size = New System.Drawing.Size(1228, 402)
        Me.tpO.TabIndex = 0
        Me.tpO.Text = "OneDrive"
        '
        'tpSys
        '
        Me.tpSys.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpSys.Location = New System.Drawing.Point(4, 22)
        Me.tpSys.Name = "tpSys"
        Me.tpSys.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSys.Size = New System.Drawing.Size(1228, 402)
        Me.tpSys.TabIndex = 4
        Me.tpSys.Text = "System"
        '
        'tpStart
        '
        Me.tpStart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpStart.Location = New System.Drawing.Point(4, 22)
        Me.tpStart.Name = "tpStart"
        Me.tpStart.Size = New System.Drawing.Size(1228, 402)
        Me.tpStart.TabIndex = 3
        Me.tpStart.Text = "Start"
        '
        'tpUWP
        '
        Me.tpUWP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpUWP.Location = New System.Drawing.Point(4, 22)
        Me.tpUWP.Name = "tpUWP"
        Me.tpUWP.Size = New System.Drawing.Size(1228, 402)
        Me.tpUWP.TabIndex = 7
        Me.tpUWP.Text = "UWP"
        '
        'tpGaming
        '
        Me.tpGaming.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpGaming.Location = New System.Drawing.Point(4, 22)
        Me.tpGaming.Name = "tpGaming"
        Me.tpGaming.Size = New System.Drawing.Size(1228, 402)
        Me.tpGaming.TabIndex = 8
        Me.tpGaming.Text = "Gaming"
        '
        'tpSched
        '
        Me.tpSched.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpSched.Location = New System.Drawing.Point(4, 22)
        Me.tpSched.Name = "tpSched"
        Me.tpSched.Size = New System.Drawing.Size(1228, 402)
        Me.tpSched.TabIndex = 9
        Me.tpSched.Text = "Scheduled"
        '
        'tpDS
        '
        Me.tpDS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpDS.Location = New System.Drawing.Point(4, 22)
        Me.tpDS.Name = "tpDS"
        Me.tpDS.Size = New System.Drawing.Size(1228, 402)
        Me.tpDS.TabIndex = 10
        Me.tpDS.Text = "Defender & Security"
        '
        'tpContext
        '
        Me.tpContext.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpContext.Location = New System.Drawing.Point(4, 22)
        Me.tpContext.Name = "tpContext"
        Me.tpContext.Size = New System.Drawing.Size(1228, 402)
        Me.tpContext.TabIndex = 11
        Me.tpContext.Text = "Context"
        '
        'tpOther
        '
        Me.tpOther.Location = New System.Drawing.Point(4, 22)
        Me.tpOther.Name = "tpOther"
        Me.tpOther.Size = New System.Drawing.Size(1228, 402)
        Me.tpOther.TabIndex = 12
        Me.tpOther.Text = "Other"
        Me.tpOther.UseVisualStyleBackColor = True
        '
        'tpOutput
        '
        Me.tpOutput.Controls.Add(Me.btnRun)
        Me.tpOutput.Controls.Add(Me.Label2)
        Me.tpOutput.Controls.Add(Me.btnSaveAsRb)
        Me.tpOutput.Controls.Add(Me.Label1)
        Me.tpOutput.Controls.Add(Me.btnOutputRb)
        Me.tpOutput.Controls.Add(Me.btnSaveRb)
        Me.tpOutput.Controls.Add(Me.btnSave)
        Me.tpOutput.Controls.Add(Me.btnSaveAs)
        Me.tpOutput.Controls.Add(Me.btnOutput)
        Me.tpOutput.Controls.Add(Me.txtOutput)
        Me.tpOutput.Location = New System.Drawing.Point(4, 22)
        Me.tpOutput.Name = "tpOutput"
        Me.tpOutput.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOutput.Size = New System.Drawing.Size(1228, 402)
        Me.tpOutput.TabIndex = 2
        Me.tpOutput.Text = "Output"
        Me.tpOutput.UseVisualStyleBackColor = True
        '
        'btnRun
        '
        Me.btnRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRun.Location = New System.Drawing.Point(769, 373)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(120, 23)
        Me.btnRun.TabIndex = 9
        Me.btnRun.Text = "Run PowerShell"
        Me.btnRun.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(739, 378)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(2, 15)
        Me.Label2.TabIndex = 8
        '
        'btnSaveAsRb
        '
        Me.btnSaveAsRb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAsRb.Location = New System.Drawing.Point(636, 373)
        Me.btnSaveAsRb.Name = "btnSaveAsRb"
        Me.btnSaveAsRb.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveAsRb.TabIndex = 7
        Me.btnSaveAsRb.Text = "Save As"
        Me.btnSaveAsRb.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(361, 378)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(2, 15)
        Me.Label1.TabIndex = 6
        '
        'btnOutputRb
        '
        Me.btnOutputRb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOutputRb.Location = New System.Drawing.Point(394, 373)
        Me.btnOutputRb.Name = "btnOutputRb"
        Me.btnOutputRb.Size = New System.Drawing.Size(120, 23)
        Me.btnOutputRb.TabIndex = 5
        Me.btnOutputRb.Text = "Output Radiobuttons"
        Me.btnOutputRb.UseVisualStyleBackColor = True
        '
        'btnSaveRb
        '
        Me.btnSaveRb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveRb.Location = New System.Drawing.Point(555, 373)
        Me.btnSaveRb.Name = "btnSaveRb"
        Me.btnSaveRb.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveRb.TabIndex = 4
        Me.btnSaveRb.Text = "Save"
        Me.btnSaveRb.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(172, 373)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAs.Location = New System.Drawing.Point(253, 373)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveAs.TabIndex = 2
        Me.btnSaveAs.Text = "Save As"
        Me.btnSaveAs.UseVisualStyleBackColor = True
        '
        'btnOutput
        '
        Me.btnOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOutput.Location = New System.Drawing.Point(17, 373)
        Me.btnOutput.Name = "btnOutput"
        Me.btnOutput.Size = New System.Drawing.Size(120, 23)
        Me.btnOutput.TabIndex = 1
        Me.btnOutput.Text = "Output PowerShell"
        Me.btnOutput.UseVisualStyleBackColor = True
        '
        'txtOutput
        '
        Me.txtOutput.AcceptsReturn = True
        Me.txtOutput.AcceptsTab = True
        Me.txtOutput.AllowDrop = True
        Me.txtOutput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutput.Location = New System.Drawing.Point(6, 6)
        Me.txtOutput.MaxLength = 0
        Me.txtOutput.Multiline = True
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutput.Size = New System.Drawing.Size(1219, 361)
        Me.txtOutput.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.DonateToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1234, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripSeparator2, Me.DefaultsToolStripMenuItem, Me.ToolStripSeparator3, Me.OppositeToolStripMenuItem, Me.ToolStripSeparator1, Me.ClearAllToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(119, 6)
        '
        'DefaultsToolStripMenuItem
        '
        Me.DefaultsToolStripMenuItem.Name = "DefaultsToolStripMenuItem"
        Me.DefaultsToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.DefaultsToolStripMenuItem.Text = "Defaults"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(119, 6)
        '
        'OppositeToolStripMenuItem
        '
        Me.OppositeToolStripMenuItem.Name = "OppositeToolStripMenuItem"
        Me.OppositeToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.OppositeToolStripMenuItem.Text = "Opposite"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(119, 6)
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.DonateToolStripMenuItem.ForeColor = System.Drawing.SystemColors.InfoText
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.DonateToolStripMenuItem.Text = "Donate"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssl})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 456)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1234, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "Welcome To Windows 10 Debloat!"
        '
        'tssl
        '
        Me.tssl.Name = "tssl"
        Me.tssl.Size = New System.Drawing.Size(311, 17)
        Me.tssl.Text = "Welcome to Windows 10 Debloat by VallaLia!"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1234, 478)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tcon)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.Text = "Windows 10 Debloat - by VallaLia.com"
        Me.tcon.ResumeLayout(False)
        Me.tpOutput.ResumeLayout(False)
        Me.tpOutput.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tcon As System.Windows.Forms.TabControl
    Friend WithEvents tpO As System.Windows.Forms.TabPage
    Friend WithEvents tpOutput As System.Windows.Forms.TabPage
    Friend WithEvents btnOutput As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tpStart As System.Windows.Forms.TabPage
    Friend WithEvents tpPT As System.Windows.Forms.TabPage
    Friend WithEvents tpSys As System.Windows.Forms.TabPage
    Friend WithEvents tpUP As System.Windows.Forms.TabPage
    Friend WithEvents tpUWP As System.Windows.Forms.TabPage
    Friend WithEvents tpGaming As System.Windows.Forms.TabPage
    Friend WithEvents tpSched As System.Windows.Forms.TabPage
    Friend WithEvents tpDS As System.Windows.Forms.TabPage
    Friend WithEvents tpContext As System.Windows.Forms.TabPage
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnSaveRb As System.Windows.Forms.Button
    Friend WithEvents btnOutputRb As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSaveAsRb As System.Windows.Forms.Button
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OppositeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DonateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tpOther As System.Windows.Forms.TabPage

End Class
