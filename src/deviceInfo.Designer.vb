<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class deviceInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(deviceInfo))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblAlarmLoadUnits = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblQuiescentCurrent = New System.Windows.Forms.Label
        Me.lblQuiescentLoadUnits = New System.Windows.Forms.Label
        Me.lblQuiescentCurrentText = New System.Windows.Forms.Label
        Me.lblAlarmCurrent = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblAlarmCurrentText = New System.Windows.Forms.Label
        Me.lblProduct = New System.Windows.Forms.Label
        Me.lblDescriptionText = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblMaxOnLoop = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(37, 76)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(147, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(160, 241)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.lblMaxOnLoop)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblAlarmLoadUnits)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblQuiescentCurrent)
        Me.GroupBox1.Controls.Add(Me.lblQuiescentLoadUnits)
        Me.GroupBox1.Controls.Add(Me.lblQuiescentCurrentText)
        Me.GroupBox1.Controls.Add(Me.lblAlarmCurrent)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblAlarmCurrentText)
        Me.GroupBox1.Controls.Add(Me.lblProduct)
        Me.GroupBox1.Controls.Add(Me.lblDescriptionText)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 224)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Device Details"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Parameters"
        '
        'lblAlarmLoadUnits
        '
        Me.lblAlarmLoadUnits.AutoSize = True
        Me.lblAlarmLoadUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmLoadUnits.Location = New System.Drawing.Point(128, 168)
        Me.lblAlarmLoadUnits.Name = "lblAlarmLoadUnits"
        Me.lblAlarmLoadUnits.Size = New System.Drawing.Size(91, 13)
        Me.lblAlarmLoadUnits.TabIndex = 13
        Me.lblAlarmLoadUnits.Text = "lblAlarmLoadUnits"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Alarm Load Units"
        '
        'lblQuiescentCurrent
        '
        Me.lblQuiescentCurrent.AutoSize = True
        Me.lblQuiescentCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuiescentCurrent.Location = New System.Drawing.Point(128, 96)
        Me.lblQuiescentCurrent.Name = "lblQuiescentCurrent"
        Me.lblQuiescentCurrent.Size = New System.Drawing.Size(99, 13)
        Me.lblQuiescentCurrent.TabIndex = 11
        Me.lblQuiescentCurrent.Text = "lblQuiescentCurrent"
        '
        'lblQuiescentLoadUnits
        '
        Me.lblQuiescentLoadUnits.AutoSize = True
        Me.lblQuiescentLoadUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuiescentLoadUnits.Location = New System.Drawing.Point(128, 144)
        Me.lblQuiescentLoadUnits.Name = "lblQuiescentLoadUnits"
        Me.lblQuiescentLoadUnits.Size = New System.Drawing.Size(113, 13)
        Me.lblQuiescentLoadUnits.TabIndex = 11
        Me.lblQuiescentLoadUnits.Text = "lblQuiescentLoadUnits"
        '
        'lblQuiescentCurrentText
        '
        Me.lblQuiescentCurrentText.AutoSize = True
        Me.lblQuiescentCurrentText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuiescentCurrentText.Location = New System.Drawing.Point(8, 96)
        Me.lblQuiescentCurrentText.Name = "lblQuiescentCurrentText"
        Me.lblQuiescentCurrentText.Size = New System.Drawing.Size(92, 13)
        Me.lblQuiescentCurrentText.TabIndex = 10
        Me.lblQuiescentCurrentText.Text = "Quiescent Current"
        '
        'lblAlarmCurrent
        '
        Me.lblAlarmCurrent.AutoSize = True
        Me.lblAlarmCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmCurrent.Location = New System.Drawing.Point(128, 120)
        Me.lblAlarmCurrent.Name = "lblAlarmCurrent"
        Me.lblAlarmCurrent.Size = New System.Drawing.Size(77, 13)
        Me.lblAlarmCurrent.TabIndex = 9
        Me.lblAlarmCurrent.Text = "lblAlarmCurrent"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Quiescent Load Units"
        '
        'lblAlarmCurrentText
        '
        Me.lblAlarmCurrentText.AutoSize = True
        Me.lblAlarmCurrentText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmCurrentText.Location = New System.Drawing.Point(8, 120)
        Me.lblAlarmCurrentText.Name = "lblAlarmCurrentText"
        Me.lblAlarmCurrentText.Size = New System.Drawing.Size(70, 13)
        Me.lblAlarmCurrentText.TabIndex = 8
        Me.lblAlarmCurrentText.Text = "Alarm Current"
        '
        'lblProduct
        '
        Me.lblProduct.AutoSize = True
        Me.lblProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduct.Location = New System.Drawing.Point(8, 48)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(54, 13)
        Me.lblProduct.TabIndex = 7
        Me.lblProduct.Text = "lblProduct"
        '
        'lblDescriptionText
        '
        Me.lblDescriptionText.AutoSize = True
        Me.lblDescriptionText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescriptionText.Location = New System.Drawing.Point(8, 24)
        Me.lblDescriptionText.Name = "lblDescriptionText"
        Me.lblDescriptionText.Size = New System.Drawing.Size(100, 13)
        Me.lblDescriptionText.TabIndex = 6
        Me.lblDescriptionText.Text = "Product Description"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Maximum On Loop"
        '
        'lblMaxOnLoop
        '
        Me.lblMaxOnLoop.AutoSize = True
        Me.lblMaxOnLoop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxOnLoop.Location = New System.Drawing.Point(128, 192)
        Me.lblMaxOnLoop.Name = "lblMaxOnLoop"
        Me.lblMaxOnLoop.Size = New System.Drawing.Size(75, 13)
        Me.lblMaxOnLoop.TabIndex = 16
        Me.lblMaxOnLoop.Text = "lblMaxOnLoop"
        '
        'deviceInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 271)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "deviceInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Loop Device Information"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAlarmLoadUnits As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblQuiescentCurrent As System.Windows.Forms.Label
    Friend WithEvents lblQuiescentLoadUnits As System.Windows.Forms.Label
    Friend WithEvents lblQuiescentCurrentText As System.Windows.Forms.Label
    Friend WithEvents lblAlarmCurrent As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAlarmCurrentText As System.Windows.Forms.Label
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionText As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMaxOnLoop As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
