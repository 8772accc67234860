<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevices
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
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDeviceName = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.drpStatus = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Dg_Devices = New System.Windows.Forms.DataGridView()
        Me.cxmstrip_Devices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceDirection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocationId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastPing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActivationStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsAttendanceDevice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActivationCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastReset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TransactionStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OPStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNumber1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Dg_Devices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cxmstrip_Devices.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SkyBlue
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1006, 44)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtLocation)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.txtDeviceName)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.drpStatus)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(377, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(629, 44)
        Me.Panel3.TabIndex = 2
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(267, 10)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(125, 20)
        Me.txtLocation.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Device Name"
        '
        'txtDeviceName
        '
        Me.txtDeviceName.Location = New System.Drawing.Point(105, 12)
        Me.txtDeviceName.Name = "txtDeviceName"
        Me.txtDeviceName.Size = New System.Drawing.Size(102, 20)
        Me.txtDeviceName.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(541, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Filter"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'drpStatus
        '
        Me.drpStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.drpStatus.FormattingEnabled = True
        Me.drpStatus.Items.AddRange(New Object() {"-- All Devices --", "Online Devices", "Offline Devices"})
        Me.drpStatus.Location = New System.Drawing.Point(441, 10)
        Me.drpStatus.Name = "drpStatus"
        Me.drpStatus.Size = New System.Drawing.Size(95, 21)
        Me.drpStatus.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(398, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Status"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(213, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Location"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Devices"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Dg_Devices)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1006, 300)
        Me.Panel2.TabIndex = 1
        '
        'Dg_Devices
        '
        Me.Dg_Devices.AllowUserToAddRows = False
        Me.Dg_Devices.AllowUserToDeleteRows = False
        Me.Dg_Devices.AllowUserToResizeRows = False
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.Color.Black
        Me.Dg_Devices.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle38
        Me.Dg_Devices.BackgroundColor = System.Drawing.Color.White
        Me.Dg_Devices.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Desktop
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dg_Devices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.Dg_Devices.ColumnHeadersHeight = 25
        Me.Dg_Devices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dg_Devices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DeviceId, Me.DeviceName, Me.SerialNumber, Me.DeviceDirection, Me.TimeZone, Me.Location, Me.DeviceType, Me.LocationId, Me.Status, Me.LastPing, Me.ActivationStatus, Me.IsAttendanceDevice, Me.ActivationCode, Me.LastReset, Me.TransactionStamp, Me.OPStamp, Me.SerialNumber1})
        Me.Dg_Devices.ContextMenuStrip = Me.cxmstrip_Devices
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dg_Devices.DefaultCellStyle = DataGridViewCellStyle44
        Me.Dg_Devices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dg_Devices.EnableHeadersVisualStyles = False
        Me.Dg_Devices.GridColor = System.Drawing.Color.Black
        Me.Dg_Devices.Location = New System.Drawing.Point(0, 0)
        Me.Dg_Devices.MultiSelect = False
        Me.Dg_Devices.Name = "Dg_Devices"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle45.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dg_Devices.RowHeadersDefaultCellStyle = DataGridViewCellStyle45
        Me.Dg_Devices.RowHeadersVisible = False
        Me.Dg_Devices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dg_Devices.Size = New System.Drawing.Size(1006, 300)
        Me.Dg_Devices.TabIndex = 1
        '
        'cxmstrip_Devices
        '
        Me.cxmstrip_Devices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem, Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.cxmstrip_Devices.Name = "ContextMenuStrip1"
        Me.cxmstrip_Devices.Size = New System.Drawing.Size(108, 70)
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AddToolStripMenuItem.Text = "Add"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'DeviceId
        '
        Me.DeviceId.DataPropertyName = "DeviceId"
        Me.DeviceId.HeaderText = "DeviceId"
        Me.DeviceId.Name = "DeviceId"
        Me.DeviceId.ReadOnly = True
        Me.DeviceId.Visible = False
        '
        'DeviceName
        '
        Me.DeviceName.DataPropertyName = "DeviceName"
        Me.DeviceName.HeaderText = "Device Name"
        Me.DeviceName.Name = "DeviceName"
        Me.DeviceName.ReadOnly = True
        Me.DeviceName.Width = 140
        '
        'SerialNumber
        '
        Me.SerialNumber.DataPropertyName = "SerialNumber"
        Me.SerialNumber.FillWeight = 120.0!
        Me.SerialNumber.HeaderText = "Serial Number"
        Me.SerialNumber.Name = "SerialNumber"
        Me.SerialNumber.ReadOnly = True
        Me.SerialNumber.Width = 120
        '
        'DeviceDirection
        '
        Me.DeviceDirection.DataPropertyName = "DeviceDirection"
        Me.DeviceDirection.FillWeight = 130.0!
        Me.DeviceDirection.HeaderText = "Device Direction"
        Me.DeviceDirection.Name = "DeviceDirection"
        Me.DeviceDirection.ReadOnly = True
        Me.DeviceDirection.Width = 130
        '
        'TimeZone
        '
        Me.TimeZone.DataPropertyName = "TimeZone"
        Me.TimeZone.HeaderText = "Time Zone"
        Me.TimeZone.Name = "TimeZone"
        Me.TimeZone.ReadOnly = True
        '
        'Location
        '
        Me.Location.DataPropertyName = "Location"
        Me.Location.HeaderText = "Location"
        Me.Location.Name = "Location"
        Me.Location.ReadOnly = True
        '
        'DeviceType
        '
        Me.DeviceType.DataPropertyName = "DeviceType"
        Me.DeviceType.HeaderText = "Device Type"
        Me.DeviceType.Name = "DeviceType"
        Me.DeviceType.ReadOnly = True
        Me.DeviceType.Visible = False
        '
        'LocationId
        '
        Me.LocationId.DataPropertyName = "LocationId"
        Me.LocationId.HeaderText = "LocationId"
        Me.LocationId.Name = "LocationId"
        Me.LocationId.ReadOnly = True
        Me.LocationId.Visible = False
        '
        'Status
        '
        Me.Status.DataPropertyName = "Status"
        Me.Status.HeaderText = "Status"
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        '
        'LastPing
        '
        Me.LastPing.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LastPing.DataPropertyName = "LastPing"
        DataGridViewCellStyle40.Format = "F"
        DataGridViewCellStyle40.NullValue = Nothing
        Me.LastPing.DefaultCellStyle = DataGridViewCellStyle40
        Me.LastPing.HeaderText = "Last Ping"
        Me.LastPing.Name = "LastPing"
        Me.LastPing.ReadOnly = True
        '
        'ActivationStatus
        '
        Me.ActivationStatus.DataPropertyName = "ActivationStatus"
        Me.ActivationStatus.FillWeight = 140.0!
        Me.ActivationStatus.HeaderText = "Activation Status"
        Me.ActivationStatus.Name = "ActivationStatus"
        Me.ActivationStatus.Visible = False
        Me.ActivationStatus.Width = 140
        '
        'IsAttendanceDevice
        '
        Me.IsAttendanceDevice.DataPropertyName = "IsAttendanceDevice"
        Me.IsAttendanceDevice.HeaderText = "Is Attendance Device"
        Me.IsAttendanceDevice.Name = "IsAttendanceDevice"
        Me.IsAttendanceDevice.Visible = False
        '
        'ActivationCode
        '
        Me.ActivationCode.DataPropertyName = "ActivationCode"
        Me.ActivationCode.HeaderText = "Activation Code"
        Me.ActivationCode.Name = "ActivationCode"
        Me.ActivationCode.Visible = False
        '
        'LastReset
        '
        Me.LastReset.DataPropertyName = "LastReset"
        DataGridViewCellStyle41.Format = "F"
        DataGridViewCellStyle41.NullValue = Nothing
        Me.LastReset.DefaultCellStyle = DataGridViewCellStyle41
        Me.LastReset.HeaderText = "Last Reset"
        Me.LastReset.Name = "LastReset"
        Me.LastReset.Visible = False
        '
        'TransactionStamp
        '
        Me.TransactionStamp.DataPropertyName = "TransactionStamp"
        Me.TransactionStamp.HeaderText = "Column1"
        Me.TransactionStamp.Name = "TransactionStamp"
        Me.TransactionStamp.Visible = False
        '
        'OPStamp
        '
        Me.OPStamp.DataPropertyName = "OPStamp"
        Me.OPStamp.HeaderText = "Column1"
        Me.OPStamp.Name = "OPStamp"
        Me.OPStamp.Visible = False
        '
        'SerialNumber1
        '
        Me.SerialNumber1.DataPropertyName = "SerialNumber1"
        Me.SerialNumber1.HeaderText = "Column1"
        Me.SerialNumber1.Name = "SerialNumber1"
        Me.SerialNumber1.Visible = False
        '
        'frmDevices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1006, 344)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmDevices"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Devices"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.Dg_Devices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cxmstrip_Devices.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents drpStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Dg_Devices As System.Windows.Forms.DataGridView
    Friend WithEvents cxmstrip_Devices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDeviceName As System.Windows.Forms.TextBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents DeviceId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceDirection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeZone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Location As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocationId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastPing As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActivationStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsAttendanceDevice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActivationCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastReset As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TransactionStamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OPStamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNumber1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
