<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuCompact = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddRS485RepeatPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuDevices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowDeviceInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuSetCurrent = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetCircuitCurrentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSite = New System.Windows.Forms.TextBox
        Me.txtContractor = New System.Windows.Forms.TextBox
        Me.ContextMenuRS485 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveRS485RepeatPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgressBarStandby = New System.Windows.Forms.ProgressBar
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowMainsPoweredInterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlarmTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetAlarmTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MinutesToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MinutesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MinutesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MinutesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateShortReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateFullReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewReleaseNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblAlarmTime = New System.Windows.Forms.Label
        Me.lblStandby = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbl24hrs = New System.Windows.Forms.Label
        Me.lbl72hrs = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblquiescent = New System.Windows.Forms.Label
        Me.lblalarm = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label6 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ContextMenuCompact.SuspendLayout()
        Me.ContextMenuDevices.SuspendLayout()
        Me.ContextMenuSetCurrent.SuspendLayout()
        Me.ContextMenuRS485.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ImageIndex = 21
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(8, 104)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 20
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(520, 448)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "vigilon")
        Me.ImageList1.Images.SetKeyName(1, "34000")
        Me.ImageList1.Images.SetKeyName(2, "a4mimic")
        Me.ImageList1.Images.SetKeyName(3, "analogue")
        Me.ImageList1.Images.SetKeyName(4, "beam")
        Me.ImageList1.Images.SetKeyName(5, "beamtx")
        Me.ImageList1.Images.SetKeyName(6, "Card")
        Me.ImageList1.Images.SetKeyName(7, "circuit")
        Me.ImageList1.Images.SetKeyName(8, "Controller")
        Me.ImageList1.Images.SetKeyName(9, "Device")
        Me.ImageList1.Images.SetKeyName(10, "input")
        Me.ImageList1.Images.SetKeyName(11, "interface")
        Me.ImageList1.Images.SetKeyName(12, "mcp")
        Me.ImageList1.Images.SetKeyName(13, "microdau")
        Me.ImageList1.Images.SetKeyName(14, "Node")
        Me.ImageList1.Images.SetKeyName(15, "output")
        Me.ImageList1.Images.SetKeyName(16, "panel")
        Me.ImageList1.Images.SetKeyName(17, "repeat")
        Me.ImageList1.Images.SetKeyName(18, "scubed")
        Me.ImageList1.Images.SetKeyName(19, "sounder")
        Me.ImageList1.Images.SetKeyName(20, "squad")
        Me.ImageList1.Images.SetKeyName(21, "teebreak")
        Me.ImageList1.Images.SetKeyName(22, "unknown")
        Me.ImageList1.Images.SetKeyName(23, "Nano")
        '
        'ContextMenuCompact
        '
        Me.ContextMenuCompact.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddRS485RepeatPanelToolStripMenuItem})
        Me.ContextMenuCompact.Name = "ContextMenuCompact"
        Me.ContextMenuCompact.Size = New System.Drawing.Size(203, 26)
        '
        'AddRS485RepeatPanelToolStripMenuItem
        '
        Me.AddRS485RepeatPanelToolStripMenuItem.Name = "AddRS485RepeatPanelToolStripMenuItem"
        Me.AddRS485RepeatPanelToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AddRS485RepeatPanelToolStripMenuItem.Text = "Add RS485 repeat panel"
        '
        'ContextMenuDevices
        '
        Me.ContextMenuDevices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetDeviceToolStripMenuItem, Me.ShowDeviceInformationToolStripMenuItem})
        Me.ContextMenuDevices.Name = "ContextMenuDevices"
        Me.ContextMenuDevices.Size = New System.Drawing.Size(203, 48)
        '
        'SetDeviceToolStripMenuItem
        '
        Me.SetDeviceToolStripMenuItem.Name = "SetDeviceToolStripMenuItem"
        Me.SetDeviceToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SetDeviceToolStripMenuItem.Text = "Set device count"
        '
        'ShowDeviceInformationToolStripMenuItem
        '
        Me.ShowDeviceInformationToolStripMenuItem.Name = "ShowDeviceInformationToolStripMenuItem"
        Me.ShowDeviceInformationToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowDeviceInformationToolStripMenuItem.Text = "Show device information"
        '
        'ContextMenuSetCurrent
        '
        Me.ContextMenuSetCurrent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetCircuitCurrentToolStripMenuItem})
        Me.ContextMenuSetCurrent.Name = "ContextMenuSetCurrent"
        Me.ContextMenuSetCurrent.Size = New System.Drawing.Size(171, 26)
        '
        'SetCircuitCurrentToolStripMenuItem
        '
        Me.SetCircuitCurrentToolStripMenuItem.Name = "SetCircuitCurrentToolStripMenuItem"
        Me.SetCircuitCurrentToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SetCircuitCurrentToolStripMenuItem.Text = "Set circuit current"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Site name:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Contractor:"
        '
        'txtSite
        '
        Me.txtSite.Location = New System.Drawing.Point(72, 36)
        Me.txtSite.Name = "txtSite"
        Me.txtSite.Size = New System.Drawing.Size(312, 20)
        Me.txtSite.TabIndex = 16
        '
        'txtContractor
        '
        Me.txtContractor.Location = New System.Drawing.Point(72, 68)
        Me.txtContractor.Name = "txtContractor"
        Me.txtContractor.Size = New System.Drawing.Size(312, 20)
        Me.txtContractor.TabIndex = 17
        '
        'ContextMenuRS485
        '
        Me.ContextMenuRS485.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveRS485RepeatPanelToolStripMenuItem})
        Me.ContextMenuRS485.Name = "ContextMenuRS485"
        Me.ContextMenuRS485.Size = New System.Drawing.Size(223, 26)
        '
        'RemoveRS485RepeatPanelToolStripMenuItem
        '
        Me.RemoveRS485RepeatPanelToolStripMenuItem.Name = "RemoveRS485RepeatPanelToolStripMenuItem"
        Me.RemoveRS485RepeatPanelToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.RemoveRS485RepeatPanelToolStripMenuItem.Text = "Remove RS485 repeat panel"
        '
        'ProgressBarStandby
        '
        Me.ProgressBarStandby.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarStandby.ForeColor = System.Drawing.Color.RoyalBlue
        Me.ProgressBarStandby.Location = New System.Drawing.Point(16, 624)
        Me.ProgressBarStandby.Name = "ProgressBarStandby"
        Me.ProgressBarStandby.Size = New System.Drawing.Size(504, 16)
        Me.ProgressBarStandby.TabIndex = 22
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AlarmTimeToolStripMenuItem, Me.ReportToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(537, 24)
        Me.MenuStrip1.TabIndex = 24
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewConfigurationToolStripMenuItem, Me.OpenConfigurationToolStripMenuItem, Me.SaveConfigurationToolStripMenuItem, Me.ShowMainsPoweredInterfaceToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewConfigurationToolStripMenuItem
        '
        Me.NewConfigurationToolStripMenuItem.Name = "NewConfigurationToolStripMenuItem"
        Me.NewConfigurationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewConfigurationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.NewConfigurationToolStripMenuItem.Text = "New Configuration"
        '
        'OpenConfigurationToolStripMenuItem
        '
        Me.OpenConfigurationToolStripMenuItem.Name = "OpenConfigurationToolStripMenuItem"
        Me.OpenConfigurationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.OpenConfigurationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.OpenConfigurationToolStripMenuItem.Text = "Open Configuration"
        '
        'SaveConfigurationToolStripMenuItem
        '
        Me.SaveConfigurationToolStripMenuItem.Name = "SaveConfigurationToolStripMenuItem"
        Me.SaveConfigurationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.SaveConfigurationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SaveConfigurationToolStripMenuItem.Text = "Save Configuration"
        '
        'ShowMainsPoweredInterfaceToolStripMenuItem
        '
        Me.ShowMainsPoweredInterfaceToolStripMenuItem.Name = "ShowMainsPoweredInterfaceToolStripMenuItem"
        Me.ShowMainsPoweredInterfaceToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.ShowMainsPoweredInterfaceToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ShowMainsPoweredInterfaceToolStripMenuItem.Text = "Show Interface BSC"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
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
        Me.SetAlarmTimeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinutesToolStripMenuItem3, Me.MinutesToolStripMenuItem, Me.MinutesToolStripMenuItem1, Me.MinutesToolStripMenuItem2})
        Me.SetAlarmTimeToolStripMenuItem.Name = "SetAlarmTimeToolStripMenuItem"
        Me.SetAlarmTimeToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SetAlarmTimeToolStripMenuItem.Text = "Set alarm time"
        '
        'MinutesToolStripMenuItem3
        '
        Me.MinutesToolStripMenuItem3.Name = "MinutesToolStripMenuItem3"
        Me.MinutesToolStripMenuItem3.Size = New System.Drawing.Size(137, 22)
        Me.MinutesToolStripMenuItem3.Text = "0 minutes"
        Me.MinutesToolStripMenuItem3.Visible = False
        '
        'MinutesToolStripMenuItem
        '
        Me.MinutesToolStripMenuItem.Checked = True
        Me.MinutesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MinutesToolStripMenuItem.Name = "MinutesToolStripMenuItem"
        Me.MinutesToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.MinutesToolStripMenuItem.Text = "30 minutes"
        '
        'MinutesToolStripMenuItem1
        '
        Me.MinutesToolStripMenuItem1.Name = "MinutesToolStripMenuItem1"
        Me.MinutesToolStripMenuItem1.Size = New System.Drawing.Size(137, 22)
        Me.MinutesToolStripMenuItem1.Text = "60 minutes"
        '
        'MinutesToolStripMenuItem2
        '
        Me.MinutesToolStripMenuItem2.Name = "MinutesToolStripMenuItem2"
        Me.MinutesToolStripMenuItem2.Size = New System.Drawing.Size(137, 22)
        Me.MinutesToolStripMenuItem2.Text = "90 minutes"
        '
        'ReportToolStripMenuItem
        '
        Me.ReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenReportToolStripMenuItem, Me.GenerateShortReportToolStripMenuItem, Me.GenerateFullReportToolStripMenuItem})
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.ReportToolStripMenuItem.Text = "Report"
        '
        'OpenReportToolStripMenuItem
        '
        Me.OpenReportToolStripMenuItem.Name = "OpenReportToolStripMenuItem"
        Me.OpenReportToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.OpenReportToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.OpenReportToolStripMenuItem.Text = "Open report"
        '
        'GenerateShortReportToolStripMenuItem
        '
        Me.GenerateShortReportToolStripMenuItem.Name = "GenerateShortReportToolStripMenuItem"
        Me.GenerateShortReportToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.GenerateShortReportToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.GenerateShortReportToolStripMenuItem.Text = "Generate short report"
        '
        'GenerateFullReportToolStripMenuItem
        '
        Me.GenerateFullReportToolStripMenuItem.Name = "GenerateFullReportToolStripMenuItem"
        Me.GenerateFullReportToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.GenerateFullReportToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.GenerateFullReportToolStripMenuItem.Text = "Generate full report"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewReleaseNotesToolStripMenuItem, Me.AboutToolStripMenuItem1})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ViewReleaseNotesToolStripMenuItem
        '
        Me.ViewReleaseNotesToolStripMenuItem.Name = "ViewReleaseNotesToolStripMenuItem"
        Me.ViewReleaseNotesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ViewReleaseNotesToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ViewReleaseNotesToolStripMenuItem.Text = "View Release Notes"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(218, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 640)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(504, 640)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "72"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblAlarmTime)
        Me.GroupBox1.Controls.Add(Me.lblStandby)
        Me.GroupBox1.Location = New System.Drawing.Point(360, 560)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 56)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Standby Time (7Ah batteries)"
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl24hrs)
        Me.GroupBox2.Controls.Add(Me.lbl72hrs)
        Me.GroupBox2.Location = New System.Drawing.Point(184, 560)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 56)
        Me.GroupBox2.TabIndex = 30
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblquiescent)
        Me.GroupBox3.Controls.Add(Me.lblalarm)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 560)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(168, 56)
        Me.GroupBox3.TabIndex = 31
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(176, 640)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "24"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(240, 640)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "30"
        Me.Label6.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(392, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(136, 48)
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 661)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txtSite)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtContractor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.ProgressBarStandby)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contoso - Nano Battery Standby Calculator"
        Me.ContextMenuCompact.ResumeLayout(False)
        Me.ContextMenuDevices.ResumeLayout(False)
        Me.ContextMenuSetCurrent.ResumeLayout(False)
        Me.ContextMenuRS485.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuCompact As System.Windows.Forms.ContextMenuStrip
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuDevices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetDeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuSetCurrent As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetCircuitCurrentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSite As System.Windows.Forms.TextBox
    Friend WithEvents txtContractor As System.Windows.Forms.TextBox
    Friend WithEvents ShowDeviceInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRS485RepeatPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuRS485 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveRS485RepeatPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarStandby As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateShortReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateFullReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewReleaseNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlarmTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAlarmTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStandby As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl24hrs As System.Windows.Forms.Label
    Friend WithEvents lbl72hrs As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblquiescent As System.Windows.Forms.Label
    Friend WithEvents lblalarm As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MinutesToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblAlarmTime As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ShowMainsPoweredInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
