<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployees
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Dg_Employees = New System.Windows.Forms.DataGridView()
        Me.EmployeeId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttendanceLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccessLocations = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Role = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeRFIDNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VerificationType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VerificationTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpiryFrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpiryTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttendanceLocationId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cxmstrip_Employees = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.Dg_Employees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cxmstrip_Employees.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Dg_Employees
        '
        Me.Dg_Employees.AllowUserToAddRows = False
        Me.Dg_Employees.AllowUserToDeleteRows = False
        Me.Dg_Employees.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.Dg_Employees.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Dg_Employees.BackgroundColor = System.Drawing.Color.White
        Me.Dg_Employees.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Desktop
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dg_Employees.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Dg_Employees.ColumnHeadersHeight = 25
        Me.Dg_Employees.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dg_Employees.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EmployeeId, Me.EmployeeCode, Me.EmployeeName, Me.AttendanceLocation, Me.AccessLocations, Me.Role, Me.EmployeeRFIDNumber, Me.VerificationType, Me.VerificationTypeName, Me.ExpiryFrom, Me.ExpiryTo, Me.GroupId, Me.AttendanceLocationId, Me.Location})
        Me.Dg_Employees.ContextMenuStrip = Me.cxmstrip_Employees
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dg_Employees.DefaultCellStyle = DataGridViewCellStyle4
        Me.Dg_Employees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dg_Employees.EnableHeadersVisualStyles = False
        Me.Dg_Employees.GridColor = System.Drawing.Color.Black
        Me.Dg_Employees.Location = New System.Drawing.Point(0, 44)
        Me.Dg_Employees.MultiSelect = False
        Me.Dg_Employees.Name = "Dg_Employees"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dg_Employees.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Dg_Employees.RowHeadersVisible = False
        Me.Dg_Employees.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dg_Employees.Size = New System.Drawing.Size(931, 369)
        Me.Dg_Employees.TabIndex = 3
        '
        'EmployeeId
        '
        Me.EmployeeId.DataPropertyName = "EmployeeId"
        Me.EmployeeId.HeaderText = "EmployeeId"
        Me.EmployeeId.Name = "EmployeeId"
        Me.EmployeeId.ReadOnly = True
        Me.EmployeeId.Visible = False
        '
        'EmployeeCode
        '
        Me.EmployeeCode.DataPropertyName = "EmployeeCode"
        Me.EmployeeCode.HeaderText = "Employee Code"
        Me.EmployeeCode.Name = "EmployeeCode"
        Me.EmployeeCode.ReadOnly = True
        Me.EmployeeCode.Width = 140
        '
        'EmployeeName
        '
        Me.EmployeeName.DataPropertyName = "EmployeeName"
        Me.EmployeeName.FillWeight = 120.0!
        Me.EmployeeName.HeaderText = "Employee Name"
        Me.EmployeeName.Name = "EmployeeName"
        Me.EmployeeName.ReadOnly = True
        Me.EmployeeName.Width = 140
        '
        'AttendanceLocation
        '
        Me.AttendanceLocation.DataPropertyName = "AttendanceLocation"
        Me.AttendanceLocation.FillWeight = 130.0!
        Me.AttendanceLocation.HeaderText = "Base Location"
        Me.AttendanceLocation.Name = "AttendanceLocation"
        Me.AttendanceLocation.ReadOnly = True
        Me.AttendanceLocation.Width = 130
        '
        'AccessLocations
        '
        Me.AccessLocations.HeaderText = "Access Locations"
        Me.AccessLocations.Name = "AccessLocations"
        Me.AccessLocations.ReadOnly = True
        Me.AccessLocations.Width = 140
        '
        'Role
        '
        Me.Role.DataPropertyName = "Role"
        Me.Role.HeaderText = "Role"
        Me.Role.Name = "Role"
        Me.Role.ReadOnly = True
        '
        'EmployeeRFIDNumber
        '
        Me.EmployeeRFIDNumber.DataPropertyName = "EmployeeRFIDNumber"
        Me.EmployeeRFIDNumber.HeaderText = "Card Number"
        Me.EmployeeRFIDNumber.Name = "EmployeeRFIDNumber"
        Me.EmployeeRFIDNumber.ReadOnly = True
        '
        'VerificationType
        '
        Me.VerificationType.DataPropertyName = "VerificationType"
        Me.VerificationType.HeaderText = "Verification Type"
        Me.VerificationType.Name = "VerificationType"
        Me.VerificationType.ReadOnly = True
        Me.VerificationType.Visible = False
        '
        'VerificationTypeName
        '
        Me.VerificationTypeName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.VerificationTypeName.DataPropertyName = "VerificationTypeName"
        Me.VerificationTypeName.HeaderText = "Verification Type"
        Me.VerificationTypeName.Name = "VerificationTypeName"
        Me.VerificationTypeName.ReadOnly = True
        '
        'ExpiryFrom
        '
        Me.ExpiryFrom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ExpiryFrom.DataPropertyName = "ExpiryFrom"
        DataGridViewCellStyle5.Format = "F"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.ExpiryFrom.DefaultCellStyle = DataGridViewCellStyle5
        Me.ExpiryFrom.HeaderText = "ExpiryFrom"
        Me.ExpiryFrom.Name = "ExpiryFrom"
        Me.ExpiryFrom.ReadOnly = True
        Me.ExpiryFrom.Visible = False
        '
        'ExpiryTo
        '
        Me.ExpiryTo.DataPropertyName = "ExpiryTo"
        Me.ExpiryTo.FillWeight = 140.0!
        Me.ExpiryTo.HeaderText = "ExpiryTo"
        Me.ExpiryTo.Name = "ExpiryTo"
        Me.ExpiryTo.Visible = False
        Me.ExpiryTo.Width = 140
        '
        'GroupId
        '
        Me.GroupId.DataPropertyName = "GroupId"
        Me.GroupId.HeaderText = "GroupId"
        Me.GroupId.Name = "GroupId"
        Me.GroupId.Visible = False
        '
        'AttendanceLocationId
        '
        Me.AttendanceLocationId.DataPropertyName = "AttendanceLocationId"
        Me.AttendanceLocationId.HeaderText = "AttendanceLocationId"
        Me.AttendanceLocationId.Name = "AttendanceLocationId"
        Me.AttendanceLocationId.Visible = False
        '
        'Location
        '
        Me.Location.DataPropertyName = "Location"
        DataGridViewCellStyle6.Format = "F"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Location.DefaultCellStyle = DataGridViewCellStyle6
        Me.Location.HeaderText = "Location"
        Me.Location.Name = "Location"
        Me.Location.Visible = False
        '
        'cxmstrip_Employees
        '
        Me.cxmstrip_Employees.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem, Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.cxmstrip_Employees.Name = "ContextMenuStrip1"
        Me.cxmstrip_Employees.Size = New System.Drawing.Size(108, 70)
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SkyBlue
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(931, 44)
        Me.Panel1.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.txtName)
        Me.Panel3.Controls.Add(Me.txtLocation)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.txtCode)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(302, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(629, 44)
        Me.Panel3.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(214, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(251, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(102, 20)
        Me.txtName.TabIndex = 8
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(410, 11)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(125, 20)
        Me.txtLocation.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Employee Code"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(110, 12)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(102, 20)
        Me.txtCode.TabIndex = 5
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(356, 16)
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
        Me.Label1.Size = New System.Drawing.Size(105, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Employees"
        '
        'frmEmployees
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(931, 413)
        Me.Controls.Add(Me.Dg_Employees)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmEmployees"
        Me.Text = "Employees"
        CType(Me.Dg_Employees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cxmstrip_Employees.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Dg_Employees As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents EmployeeId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmployeeCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmployeeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttendanceLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccessLocations As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Role As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmployeeRFIDNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VerificationType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VerificationTypeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpiryFrom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpiryTo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttendanceLocationId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Location As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cxmstrip_Employees As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
