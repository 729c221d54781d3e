<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTerm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTerm))
        Me.TextBoxSerialIn = New System.Windows.Forms.TextBox()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnCount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnTime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemTagMemory = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxSerialPort = New System.Windows.Forms.GroupBox()
        Me.LabelFlow = New System.Windows.Forms.Label()
        Me.LabelStop = New System.Windows.Forms.Label()
        Me.ComboBoxFlow = New System.Windows.Forms.ComboBox()
        Me.ComboBoxStop = New System.Windows.Forms.ComboBox()
        Me.LabelParity = New System.Windows.Forms.Label()
        Me.LabelBits = New System.Windows.Forms.Label()
        Me.LabelBaud = New System.Windows.Forms.Label()
        Me.LabelPort = New System.Windows.Forms.Label()
        Me.ComboBoxParity = New System.Windows.Forms.ComboBox()
        Me.ComboBoxBits = New System.Windows.Forms.ComboBox()
        Me.ComboBoxBaud = New System.Windows.Forms.ComboBox()
        Me.ButtonConnect = New System.Windows.Forms.Button()
        Me.ComboBoxComm = New System.Windows.Forms.ComboBox()
        Me.GroupBoxConditions = New System.Windows.Forms.GroupBox()
        Me.TextBoxNumOfTags = New System.Windows.Forms.TextBox()
        Me.LabelNumOfTags = New System.Windows.Forms.Label()
        Me.ComboBoxTimes = New System.Windows.Forms.ComboBox()
        Me.LabelTimeOut = New System.Windows.Forms.Label()
        Me.LabelMaxTags = New System.Windows.Forms.Label()
        Me.ComboBoxMaxTags = New System.Windows.Forms.ComboBox()
        Me.CheckBoxRemove = New System.Windows.Forms.CheckBox()
        Me.ButtonScanPorts = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout
        Me.GroupBoxSerialPort.SuspendLayout
        Me.GroupBoxConditions.SuspendLayout
        Me.SuspendLayout
        '
        'TextBoxSerialIn
        '
        Me.TextBoxSerialIn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom  _
                    Or System.Windows.Forms.AnchorStyles.Left)  _
                    Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TextBoxSerialIn.BackColor = System.Drawing.Color.Black
        Me.TextBoxSerialIn.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TextBoxSerialIn.ForeColor = System.Drawing.Color.Teal
        Me.TextBoxSerialIn.Location = New System.Drawing.Point(12, 420)
        Me.TextBoxSerialIn.Multiline = true
        Me.TextBoxSerialIn.Name = "TextBoxSerialIn"
        Me.TextBoxSerialIn.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxSerialIn.Size = New System.Drawing.Size(559, 146)
        Me.TextBoxSerialIn.TabIndex = 0
        '
        'SerialPort1
        '
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top  _
                    Or System.Windows.Forms.AnchorStyles.Bottom)  _
                    Or System.Windows.Forms.AnchorStyles.Left)  _
                    Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnData, Me.ColumnCount, Me.ColumnTime})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ListView1.GridLines = true
        Me.ListView1.Location = New System.Drawing.Point(12, 146)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(559, 268)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = false
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnData
        '
        Me.ColumnData.Text = "Data"
        Me.ColumnData.Width = 403
        '
        'ColumnCount
        '
        Me.ColumnCount.Text = "Count"
        Me.ColumnCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnTime
        '
        Me.ColumnTime.Text = "Time"
        Me.ColumnTime.Width = 89
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemTagMemory})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(143, 26)
        '
        'MenuItemTagMemory
        '
        Me.MenuItemTagMemory.Name = "MenuItemTagMemory"
        Me.MenuItemTagMemory.Size = New System.Drawing.Size(142, 22)
        Me.MenuItemTagMemory.Text = "Tag Memory"
        '
        'Timer1
        '
        Me.Timer1.Enabled = true
        Me.Timer1.Interval = 1000
        '
        'GroupBoxSerialPort
        '
        Me.GroupBoxSerialPort.Controls.Add(Me.ButtonScanPorts)
        Me.GroupBoxSerialPort.Controls.Add(Me.LabelFlow)
        Me.GroupBoxSerialPort.Controls.Add(Me.LabelStop)
        Me.GroupBoxSerialPort.Controls.Add(Me.ComboBoxFlow)
        Me.GroupBoxSerialPort.Controls.Add(Me.ComboBoxStop)
        Me.GroupBoxSerialPort.Controls.Add(Me.LabelParity)
        Me.GroupBoxSerialPort.Controls.Add(Me.LabelBits)
        Me.GroupBoxSerialPort.Controls.Add(Me.LabelBaud)
        Me.GroupBoxSerialPort.Controls.Add(Me.LabelPort)
        Me.GroupBoxSerialPort.Controls.Add(Me.ComboBoxParity)
        Me.GroupBoxSerialPort.Controls.Add(Me.ComboBoxBits)
        Me.GroupBoxSerialPort.Controls.Add(Me.ComboBoxBaud)
        Me.GroupBoxSerialPort.Controls.Add(Me.ButtonConnect)
        Me.GroupBoxSerialPort.Controls.Add(Me.ComboBoxComm)
        Me.GroupBoxSerialPort.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxSerialPort.Name = "GroupBoxSerialPort"
        Me.GroupBoxSerialPort.Size = New System.Drawing.Size(558, 59)
        Me.GroupBoxSerialPort.TabIndex = 16
        Me.GroupBoxSerialPort.TabStop = false
        Me.GroupBoxSerialPort.Text = "Serial Port Settings"
        '
        'LabelFlow
        '
        Me.LabelFlow.AutoSize = true
        Me.LabelFlow.Location = New System.Drawing.Point(331, 18)
        Me.LabelFlow.Name = "LabelFlow"
        Me.LabelFlow.Size = New System.Drawing.Size(65, 13)
        Me.LabelFlow.TabIndex = 28
        Me.LabelFlow.Text = "Flow Control"
        '
        'LabelStop
        '
        Me.LabelStop.AutoSize = true
        Me.LabelStop.Location = New System.Drawing.Point(277, 18)
        Me.LabelStop.Name = "LabelStop"
        Me.LabelStop.Size = New System.Drawing.Size(48, 13)
        Me.LabelStop.TabIndex = 27
        Me.LabelStop.Text = "Stop bits"
        '
        'ComboBoxFlow
        '
        Me.ComboBoxFlow.FormattingEnabled = true
        Me.ComboBoxFlow.Items.AddRange(New Object() {"None", "XOnXOff", "RTS", "RTSXOnXOff"})
        Me.ComboBoxFlow.Location = New System.Drawing.Point(331, 32)
        Me.ComboBoxFlow.Name = "ComboBoxFlow"
        Me.ComboBoxFlow.Size = New System.Drawing.Size(91, 21)
        Me.ComboBoxFlow.TabIndex = 26
        Me.ComboBoxFlow.Text = "None"
        '
        'ComboBoxStop
        '
        Me.ComboBoxStop.FormattingEnabled = true
        Me.ComboBoxStop.Items.AddRange(New Object() {"1", "1.5", "2"})
        Me.ComboBoxStop.Location = New System.Drawing.Point(280, 32)
        Me.ComboBoxStop.Name = "ComboBoxStop"
        Me.ComboBoxStop.Size = New System.Drawing.Size(45, 21)
        Me.ComboBoxStop.TabIndex = 25
        Me.ComboBoxStop.Text = "1"
        '
        'LabelParity
        '
        Me.LabelParity.AutoSize = true
        Me.LabelParity.Location = New System.Drawing.Point(210, 18)
        Me.LabelParity.Name = "LabelParity"
        Me.LabelParity.Size = New System.Drawing.Size(33, 13)
        Me.LabelParity.TabIndex = 24
        Me.LabelParity.Text = "Parity"
        '
        'LabelBits
        '
        Me.LabelBits.AutoSize = true
        Me.LabelBits.Location = New System.Drawing.Point(155, 18)
        Me.LabelBits.Name = "LabelBits"
        Me.LabelBits.Size = New System.Drawing.Size(49, 13)
        Me.LabelBits.TabIndex = 23
        Me.LabelBits.Text = "Data bits"
        '
        'LabelBaud
        '
        Me.LabelBaud.AutoSize = true
        Me.LabelBaud.Location = New System.Drawing.Point(85, 18)
        Me.LabelBaud.Name = "LabelBaud"
        Me.LabelBaud.Size = New System.Drawing.Size(53, 13)
        Me.LabelBaud.TabIndex = 22
        Me.LabelBaud.Text = "Baud rate"
        '
        'LabelPort
        '
        Me.LabelPort.AutoSize = true
        Me.LabelPort.Location = New System.Drawing.Point(12, 18)
        Me.LabelPort.Name = "LabelPort"
        Me.LabelPort.Size = New System.Drawing.Size(26, 13)
        Me.LabelPort.TabIndex = 21
        Me.LabelPort.Text = "Port"
        '
        'ComboBoxParity
        '
        Me.ComboBoxParity.FormattingEnabled = true
        Me.ComboBoxParity.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.ComboBoxParity.Location = New System.Drawing.Point(210, 32)
        Me.ComboBoxParity.Name = "ComboBoxParity"
        Me.ComboBoxParity.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxParity.TabIndex = 20
        Me.ComboBoxParity.Text = "None"
        '
        'ComboBoxBits
        '
        Me.ComboBoxBits.FormattingEnabled = true
        Me.ComboBoxBits.Items.AddRange(New Object() {"7", "8", "9"})
        Me.ComboBoxBits.Location = New System.Drawing.Point(155, 32)
        Me.ComboBoxBits.Name = "ComboBoxBits"
        Me.ComboBoxBits.Size = New System.Drawing.Size(49, 21)
        Me.ComboBoxBits.TabIndex = 19
        Me.ComboBoxBits.Text = "8"
        '
        'ComboBoxBaud
        '
        Me.ComboBoxBaud.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ComboBoxBaud.Items.AddRange(New Object() {"110", "300", "600", "1200", "2400", "4800", "9600", "14400", "19200", "38400", "57600", "115200", "230400", "460800", "921600"})
        Me.ComboBoxBaud.Location = New System.Drawing.Point(85, 33)
        Me.ComboBoxBaud.Name = "ComboBoxBaud"
        Me.ComboBoxBaud.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxBaud.TabIndex = 18
        Me.ComboBoxBaud.Text = "9600"
        '
        'ButtonConnect
        '
        Me.ButtonConnect.Location = New System.Drawing.Point(451, 32)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(87, 22)
        Me.ButtonConnect.TabIndex = 17
        Me.ButtonConnect.Text = "Connect"
        Me.ButtonConnect.UseVisualStyleBackColor = true
        '
        'ComboBoxComm
        '
        Me.ComboBoxComm.FormattingEnabled = true
        Me.ComboBoxComm.Location = New System.Drawing.Point(15, 32)
        Me.ComboBoxComm.Name = "ComboBoxComm"
        Me.ComboBoxComm.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxComm.TabIndex = 16
        '
        'GroupBoxConditions
        '
        Me.GroupBoxConditions.Controls.Add(Me.ButtonSave)
        Me.GroupBoxConditions.Controls.Add(Me.TextBoxNumOfTags)
        Me.GroupBoxConditions.Controls.Add(Me.LabelNumOfTags)
        Me.GroupBoxConditions.Controls.Add(Me.ComboBoxTimes)
        Me.GroupBoxConditions.Controls.Add(Me.LabelTimeOut)
        Me.GroupBoxConditions.Controls.Add(Me.LabelMaxTags)
        Me.GroupBoxConditions.Controls.Add(Me.ComboBoxMaxTags)
        Me.GroupBoxConditions.Controls.Add(Me.CheckBoxRemove)
        Me.GroupBoxConditions.Location = New System.Drawing.Point(12, 77)
        Me.GroupBoxConditions.Name = "GroupBoxConditions"
        Me.GroupBoxConditions.Size = New System.Drawing.Size(557, 63)
        Me.GroupBoxConditions.TabIndex = 17
        Me.GroupBoxConditions.TabStop = false
        Me.GroupBoxConditions.Text = "Tag Read Settings"
        '
        'TextBoxNumOfTags
        '
        Me.TextBoxNumOfTags.Enabled = false
        Me.TextBoxNumOfTags.Location = New System.Drawing.Point(320, 37)
        Me.TextBoxNumOfTags.Name = "TextBoxNumOfTags"
        Me.TextBoxNumOfTags.Size = New System.Drawing.Size(42, 20)
        Me.TextBoxNumOfTags.TabIndex = 22
        Me.TextBoxNumOfTags.Text = "0"
        Me.TextBoxNumOfTags.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelNumOfTags
        '
        Me.LabelNumOfTags.AutoSize = true
        Me.LabelNumOfTags.Location = New System.Drawing.Point(223, 39)
        Me.LabelNumOfTags.Name = "LabelNumOfTags"
        Me.LabelNumOfTags.Size = New System.Drawing.Size(91, 13)
        Me.LabelNumOfTags.TabIndex = 21
        Me.LabelNumOfTags.Text = "Unique tags read:"
        '
        'ComboBoxTimes
        '
        Me.ComboBoxTimes.FormattingEnabled = true
        Me.ComboBoxTimes.Items.AddRange(New Object() {"5,10,15", "10,15,20", "15,20,25", "15,30,60"})
        Me.ComboBoxTimes.Location = New System.Drawing.Point(65, 36)
        Me.ComboBoxTimes.Name = "ComboBoxTimes"
        Me.ComboBoxTimes.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxTimes.TabIndex = 20
        Me.ComboBoxTimes.Text = "15,20,30"
        '
        'LabelTimeOut
        '
        Me.LabelTimeOut.AutoSize = true
        Me.LabelTimeOut.Location = New System.Drawing.Point(7, 39)
        Me.LabelTimeOut.Name = "LabelTimeOut"
        Me.LabelTimeOut.Size = New System.Drawing.Size(55, 13)
        Me.LabelTimeOut.TabIndex = 19
        Me.LabelTimeOut.Text = "Time Outs"
        '
        'LabelMaxTags
        '
        Me.LabelMaxTags.AutoSize = true
        Me.LabelMaxTags.Location = New System.Drawing.Point(132, 20)
        Me.LabelMaxTags.Name = "LabelMaxTags"
        Me.LabelMaxTags.Size = New System.Drawing.Size(54, 13)
        Me.LabelMaxTags.TabIndex = 18
        Me.LabelMaxTags.Text = "Max Tags"
        '
        'ComboBoxMaxTags
        '
        Me.ComboBoxMaxTags.FormattingEnabled = true
        Me.ComboBoxMaxTags.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "10", "25", "50", "75", "100"})
        Me.ComboBoxMaxTags.Location = New System.Drawing.Point(135, 36)
        Me.ComboBoxMaxTags.Name = "ComboBoxMaxTags"
        Me.ComboBoxMaxTags.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxMaxTags.TabIndex = 17
        Me.ComboBoxMaxTags.Text = "100"
        '
        'CheckBoxRemove
        '
        Me.CheckBoxRemove.AutoSize = true
        Me.CheckBoxRemove.Location = New System.Drawing.Point(6, 19)
        Me.CheckBoxRemove.Name = "CheckBoxRemove"
        Me.CheckBoxRemove.Size = New System.Drawing.Size(107, 17)
        Me.CheckBoxRemove.TabIndex = 0
        Me.CheckBoxRemove.Text = "Remove old data"
        Me.CheckBoxRemove.UseVisualStyleBackColor = true
        '
        'ButtonScanPorts
        '
        Me.ButtonScanPorts.Location = New System.Drawing.Point(451, 10)
        Me.ButtonScanPorts.Name = "ButtonScanPorts"
        Me.ButtonScanPorts.Size = New System.Drawing.Size(87, 22)
        Me.ButtonScanPorts.TabIndex = 29
        Me.ButtonScanPorts.Text = "Scan Ports"
        Me.ButtonScanPorts.UseVisualStyleBackColor = true
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Text Files|*.txt|All Files|*.*"
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(451, 12)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(87, 22)
        Me.ButtonSave.TabIndex = 23
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = true
        '
        'FormTerm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(583, 578)
        Me.Controls.Add(Me.GroupBoxConditions)
        Me.Controls.Add(Me.GroupBoxSerialPort)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.TextBoxSerialIn)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "FormTerm"
        Me.Text = "RFID UHF Term 1.03"
        Me.ContextMenuStrip1.ResumeLayout(false)
        Me.GroupBoxSerialPort.ResumeLayout(false)
        Me.GroupBoxSerialPort.PerformLayout
        Me.GroupBoxConditions.ResumeLayout(false)
        Me.GroupBoxConditions.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents TextBoxSerialIn As System.Windows.Forms.TextBox
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnData As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBoxSerialPort As System.Windows.Forms.GroupBox
    Friend WithEvents LabelFlow As System.Windows.Forms.Label
    Friend WithEvents LabelStop As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFlow As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxStop As System.Windows.Forms.ComboBox
    Friend WithEvents LabelParity As System.Windows.Forms.Label
    Friend WithEvents LabelBits As System.Windows.Forms.Label
    Friend WithEvents LabelBaud As System.Windows.Forms.Label
    Friend WithEvents LabelPort As System.Windows.Forms.Label
    Friend WithEvents ComboBoxParity As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxBits As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxBaud As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonConnect As System.Windows.Forms.Button
    Friend WithEvents ComboBoxComm As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxConditions As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxRemove As System.Windows.Forms.CheckBox
    Friend WithEvents LabelMaxTags As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMaxTags As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTimeOut As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTimes As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemTagMemory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBoxNumOfTags As System.Windows.Forms.TextBox
    Friend WithEvents LabelNumOfTags As System.Windows.Forms.Label
    Friend WithEvents ButtonScanPorts As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

End Class
