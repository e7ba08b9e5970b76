<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmInterface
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInterface))
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtSite = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtContractor = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitInterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlarmTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetAlarmTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MinutesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MinutesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MinutesToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MinutesToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuInterface = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddInputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddSectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddZoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddUnusedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddAuxSupplyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuChannel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetCurrentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblquiescent = New System.Windows.Forms.Label
        Me.lblalarm = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbl24hrs = New System.Windows.Forms.Label
        Me.lbl72hrs = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblAlarmTime = New System.Windows.Forms.Label
        Me.lblStandby = New System.Windows.Forms.Label
        Me.ProgressBarStandby = New System.Windows.Forms.ProgressBar
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuInterface.SuspendLayout()
        Me.ContextMenuChannel.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(8, 96)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(440, 112)
        Me.TreeView1.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "interface")
        Me.ImageList1.Images.SetKeyName(1, "input")
        Me.ImageList1.Images.SetKeyName(2, "output")
        Me.ImageList1.Images.SetKeyName(3, "sounder")
        Me.ImageList1.Images.SetKeyName(4, "zone")
        Me.ImageList1.Images.SetKeyName(5, "circuit")
        '
        'txtSite
        '
        Me.txtSite.Location = New System.Drawing.Point(72, 36)
        Me.txtSite.Name = "txtSite"
        Me.txtSite.Size = New System.Drawing.Size(376, 20)
        Me.txtSite.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Contractor:"
        '
        'txtContractor
        '
        Me.txtContractor.Location = New System.Drawing.Point(72, 64)
        Me.txtContractor.Name = "txtContractor"
        Me.txtContractor.Size = New System.Drawing.Size(376, 20)
        Me.txtContractor.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Site name:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AlarmTimeToolStripMenuItem, Me.ReportToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(456, 24)
        Me.MenuStrip1.TabIndex = 22
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewConfigurationToolStripMenuItem, Me.OpenConfigurationToolStripMenuItem, Me.SaveConfigurationToolStripMenuItem, Me.ExitInterfaceToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewConfigurationToolStripMenuItem
        '
        Me.NewConfigurationToolStripMenuItem.Name = "NewConfigurationToolStripMenuItem"
        Me.NewConfigurationToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+N"
        Me.NewConfigurationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewConfigurationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.NewConfigurationToolStripMenuItem.Text = "New Configuration"
        '
        'OpenConfigurationToolStripMenuItem
        '
        Me.OpenConfigurationToolStripMenuItem.Name = "OpenConfigurationToolStripMenuItem"
        Me.OpenConfigurationToolStripMenuItem.ShortcutKeyDisplayString = "F1"
        Me.OpenConfigurationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.OpenConfigurationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.OpenConfigurationToolStripMenuItem.Text = "Open Configuration"
        '
        'SaveConfigurationToolStripMenuItem
        '
        Me.SaveConfigurationToolStripMenuItem.Name = "SaveConfigurationToolStripMenuItem"
        Me.SaveConfigurationToolStripMenuItem.ShortcutKeyDisplayString = "F5"
        Me.SaveConfigurationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.SaveConfigurationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SaveConfigurationToolStripMenuItem.Text = "Save Configuration"
        '
        'ExitInterfaceToolStripMenuItem
        '
        Me.ExitInterfaceToolStripMenuItem.Name = "ExitInterfaceToolStripMenuItem"
        Me.ExitInterfaceToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+X"
        Me.ExitInterfaceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitInterfaceToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ExitInterfaceToolStripMenuItem.Text = "Exit Interface"
        '
        'AlarmTimeToolStripMenuItem
        '
        Me.AlarmTimeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetAlarmTimeToolStripMenuItem})
        Me.AlarmTimeToolStripMenuItem.Name = "AlarmTimeToolStripMenuItem"
        Me.AlarmTimeToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.AlarmTimeToolStripMenuItem.Text = "Alarm Time"
        '
        'SetAlarmTimeToolStripMenuItem
        '
        Me.SetAlarmTimeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinutesToolStripMenuItem1, Me.MinutesToolStripMenuItem2, Me.MinutesToolStripMenuItem3, Me.MinutesToolStripMenuItem4})
        Me.SetAlarmTimeToolStripMenuItem.Name = "SetAlarmTimeToolStripMenuItem"
        Me.SetAlarmTimeToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SetAlarmTimeToolStripMenuItem.Text = "Set alarm time"
        '
        'MinutesToolStripMenuItem1
        '
        Me.MinutesToolStripMenuItem1.Checked = True
        Me.MinutesToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MinutesToolStripMenuItem1.Name = "MinutesToolStripMenuItem1"
        Me.MinutesToolStripMenuItem1.Size = New System.Drawing.Size(143, 22)
        Me.MinutesToolStripMenuItem1.Text = "30 minutes"
        '
        'MinutesToolStripMenuItem2
        '
        Me.MinutesToolStripMenuItem2.Name = "MinutesToolStripMenuItem2"
        Me.MinutesToolStripMenuItem2.Size = New System.Drawing.Size(143, 22)
        Me.MinutesToolStripMenuItem2.Text = "60 minutes"
        '
        'MinutesToolStripMenuItem3
        '
        Me.MinutesToolStripMenuItem3.Name = "MinutesToolStripMenuItem3"
        Me.MinutesToolStripMenuItem3.Size = New System.Drawing.Size(143, 22)
        Me.MinutesToolStripMenuItem3.Text = "90 minutes"
        '
        'MinutesToolStripMenuItem4
        '
        Me.MinutesToolStripMenuItem4.Name = "MinutesToolStripMenuItem4"
        Me.MinutesToolStripMenuItem4.Size = New System.Drawing.Size(143, 22)
        Me.MinutesToolStripMenuItem4.Text = "120 minutes"
        '
        'ReportToolStripMenuItem
        '
        Me.ReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenReportToolStripMenuItem, Me.GenerateReportToolStripMenuItem})
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.ReportToolStripMenuItem.Text = "Report"
        '
        'OpenReportToolStripMenuItem
        '
        Me.OpenReportToolStripMenuItem.Name = "OpenReportToolStripMenuItem"
        Me.OpenReportToolStripMenuItem.ShortcutKeyDisplayString = "F2"
        Me.OpenReportToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.OpenReportToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.OpenReportToolStripMenuItem.Text = "Open report"
        '
        'GenerateReportToolStripMenuItem
        '
        Me.GenerateReportToolStripMenuItem.Name = "GenerateReportToolStripMenuItem"
        Me.GenerateReportToolStripMenuItem.ShortcutKeyDisplayString = "F11"
        Me.GenerateReportToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.GenerateReportToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.GenerateReportToolStripMenuItem.Text = "Generate report"
        '
        'ContextMenuInterface
        '
        Me.ContextMenuInterface.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddInputToolStripMenuItem, Me.AddSectorToolStripMenuItem, Me.AddZoneToolStripMenuItem, Me.AddUnusedToolStripMenuItem, Me.AddAuxSupplyToolStripMenuItem})
        Me.ContextMenuInterface.Name = "ContextMenuInterface"
        Me.ContextMenuInterface.Size = New System.Drawing.Size(160, 114)
        '
        'AddInputToolStripMenuItem
        '
        Me.AddInputToolStripMenuItem.Name = "AddInputToolStripMenuItem"
        Me.AddInputToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AddInputToolStripMenuItem.Text = "Add input"
        '
        'AddSectorToolStripMenuItem
        '
        Me.AddSectorToolStripMenuItem.Name = "AddSectorToolStripMenuItem"
        Me.AddSectorToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AddSectorToolStripMenuItem.Text = "Add sector"
        '
        'AddZoneToolStripMenuItem
        '
        Me.AddZoneToolStripMenuItem.Name = "AddZoneToolStripMenuItem"
        Me.AddZoneToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AddZoneToolStripMenuItem.Text = "Add zone"
        '
        'AddUnusedToolStripMenuItem
        '
        Me.AddUnusedToolStripMenuItem.Name = "AddUnusedToolStripMenuItem"
        Me.AddUnusedToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AddUnusedToolStripMenuItem.Text = "Add unused"
        '
        'AddAuxSupplyToolStripMenuItem
        '
        Me.AddAuxSupplyToolStripMenuItem.Name = "AddAuxSupplyToolStripMenuItem"
        Me.AddAuxSupplyToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AddAuxSupplyToolStripMenuItem.Text = "Add aux supply"
        '
        'ContextMenuChannel
        '
        Me.ContextMenuChannel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetCurrentToolStripMenuItem, Me.RemoveToolStripMenuItem})
        Me.ContextMenuChannel.Name = "ContextMenuChannel"
        Me.ContextMenuChannel.Size = New System.Drawing.Size(140, 48)
        '
        'SetCurrentToolStripMenuItem
        '
        Me.SetCurrentToolStripMenuItem.Name = "SetCurrentToolStripMenuItem"
        Me.SetCurrentToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.SetCurrentToolStripMenuItem.Text = "Set current"
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblquiescent)
        Me.GroupBox3.Controls.Add(Me.lblalarm)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 216)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(136, 56)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Power Consumptions"
        '
        'lblquiescent
        '
        Me.lblquiescent.Location = New System.Drawing.Point(10, 16)
        Me.lblquiescent.Name = "lblquiescent"
        Me.lblquiescent.Size = New System.Drawing.Size(114, 16)
        Me.lblquiescent.TabIndex = 21
        Me.lblquiescent.Text = "lblquiescent"
        '
        'lblalarm
        '
        Me.lblalarm.Location = New System.Drawing.Point(10, 32)
        Me.lblalarm.Name = "lblalarm"
        Me.lblalarm.Size = New System.Drawing.Size(114, 16)
        Me.lblalarm.TabIndex = 20
        Me.lblalarm.Text = "lblalarm"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl24hrs)
        Me.GroupBox2.Controls.Add(Me.lbl72hrs)
        Me.GroupBox2.Location = New System.Drawing.Point(160, 216)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(136, 56)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Requirements"
        '
        'lbl24hrs
        '
        Me.lbl24hrs.Location = New System.Drawing.Point(16, 16)
        Me.lbl24hrs.Name = "lbl24hrs"
        Me.lbl24hrs.Size = New System.Drawing.Size(104, 16)
        Me.lbl24hrs.TabIndex = 21
        Me.lbl24hrs.Text = "lbl24hrs"
        '
        'lbl72hrs
        '
        Me.lbl72hrs.Location = New System.Drawing.Point(16, 32)
        Me.lbl72hrs.Name = "lbl72hrs"
        Me.lbl72hrs.Size = New System.Drawing.Size(104, 16)
        Me.lbl72hrs.TabIndex = 20
        Me.lbl72hrs.Text = "lbl72hrs"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblAlarmTime)
        Me.GroupBox1.Controls.Add(Me.lblStandby)
        Me.GroupBox1.Location = New System.Drawing.Point(312, 216)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(138, 56)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Standby Time"
        '
        'lblAlarmTime
        '
        Me.lblAlarmTime.Location = New System.Drawing.Point(13, 32)
        Me.lblAlarmTime.Name = "lblAlarmTime"
        Me.lblAlarmTime.Size = New System.Drawing.Size(104, 16)
        Me.lblAlarmTime.TabIndex = 21
        Me.lblAlarmTime.Text = "lblAlarmTime"
        '
        'lblStandby
        '
        Me.lblStandby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStandby.Location = New System.Drawing.Point(13, 16)
        Me.lblStandby.Name = "lblStandby"
        Me.lblStandby.Size = New System.Drawing.Size(111, 16)
        Me.lblStandby.TabIndex = 19
        Me.lblStandby.Text = "lblStandby"
        '
        'ProgressBarStandby
        '
        Me.ProgressBarStandby.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarStandby.ForeColor = System.Drawing.Color.RoyalBlue
        Me.ProgressBarStandby.Location = New System.Drawing.Point(8, 280)
        Me.ProgressBarStandby.Name = "ProgressBarStandby"
        Me.ProgressBarStandby.Size = New System.Drawing.Size(440, 16)
        Me.ProgressBarStandby.TabIndex = 35
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(169, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "30"
        Me.Label6.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(432, 296)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "72"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 296)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(136, 296)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "24"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmInterface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 313)
        Me.Controls.Add(Me.ProgressBarStandby)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSite)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtContractor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmInterface"
        Me.Text = "Northwind - Mains Powered Interface Standby Calculator"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuInterface.ResumeLayout(False)
        Me.ContextMenuChannel.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents txtSite As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtContractor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlarmTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAlarmTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuInterface As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddInputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddSectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddZoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddUnusedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuChannel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetCurrentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblquiescent As System.Windows.Forms.Label
    Friend WithEvents lblalarm As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl24hrs As System.Windows.Forms.Label
    Friend WithEvents lbl72hrs As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAlarmTime As System.Windows.Forms.Label
    Friend WithEvents lblStandby As System.Windows.Forms.Label
    Friend WithEvents ProgressBarStandby As System.Windows.Forms.ProgressBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GenerateReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddAuxSupplyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
