<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class edittranspondersF
#Region "Windows Form-Designer generierter Code "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
    InitializeComponent()
    End Sub
	'Das Formular überschreibt den Löschvorgang der Basisklasse und bereinigt die Komponentenliste.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Public WithEvents TXT_TrdType As System.Windows.Forms.TextBox
    Public WithEvents TXT_To As System.Windows.Forms.Label
    Public WithEvents TXT_From As System.Windows.Forms.Label
    Public WithEvents TXT_Valid As System.Windows.Forms.Label
    Public WithEvents LAB_Lastname As System.Windows.Forms.Label
    Public WithEvents LAB_Firstname As System.Windows.Forms.Label
    Public WithEvents TXT_Lastname As System.Windows.Forms.TextBox
    Public WithEvents TXT_SerialNumber As System.Windows.Forms.TextBox
    Public WithEvents TXT_Firstname As System.Windows.Forms.TextBox
    Public WithEvents LAB_SerialNumber As System.Windows.Forms.Label
    Public WithEvents LAB_TrdType As System.Windows.Forms.Label
    Public WithEvents FRA_Transponder As System.Windows.Forms.GroupBox
    Public WithEvents BUT_Add As System.Windows.Forms.Button
    Public WithEvents LST_NoAccess As System.Windows.Forms.ListBox
    Public WithEvents LST_Access As System.Windows.Forms.ListBox
    Public WithEvents BUT_Remove As System.Windows.Forms.Button
    Public WithEvents LAB_Access As System.Windows.Forms.Label
    Public WithEvents LAB_NoAccess As System.Windows.Forms.Label
    Public WithEvents FRA_Devices As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DTP_to As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_from As System.Windows.Forms.DateTimePicker
    Friend WithEvents ContextMenuAccessList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MI_AccessList_SelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MI_AccessList_DeselectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MI_AccessList_ShowDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MI_AccessList_ChangeTimezone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuNoAccessList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MI_NoAccessList_SelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MI_NoAccessList_DeselectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PAN_Verlauf As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Public WithEvents BUT_Save As System.Windows.Forms.Button
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten ist mit dem Code-Editor nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FRA_Transponder = New System.Windows.Forms.GroupBox()
        Me.DTP_to = New System.Windows.Forms.DateTimePicker()
        Me.DTP_from = New System.Windows.Forms.DateTimePicker()
        Me.TXT_TrdType = New System.Windows.Forms.TextBox()
        Me.TXT_To = New System.Windows.Forms.Label()
        Me.TXT_From = New System.Windows.Forms.Label()
        Me.TXT_Valid = New System.Windows.Forms.Label()
        Me.LAB_Lastname = New System.Windows.Forms.Label()
        Me.LAB_Firstname = New System.Windows.Forms.Label()
        Me.TXT_Lastname = New System.Windows.Forms.TextBox()
        Me.TXT_SerialNumber = New System.Windows.Forms.TextBox()
        Me.TXT_Firstname = New System.Windows.Forms.TextBox()
        Me.LAB_SerialNumber = New System.Windows.Forms.Label()
        Me.LAB_TrdType = New System.Windows.Forms.Label()
        Me.FRA_Devices = New System.Windows.Forms.GroupBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.BUT_Remove = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.BUT_Add = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.LST_Access = New System.Windows.Forms.ListBox()
        Me.ContextMenuAccessList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MI_AccessList_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.MI_AccessList_DeselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MI_AccessList_ShowDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.MI_AccessList_ChangeTimezone = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.LAB_Access = New System.Windows.Forms.Label()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.LST_NoAccess = New System.Windows.Forms.ListBox()
        Me.ContextMenuNoAccessList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MI_NoAccessList_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.MI_NoAccessList_DeselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LAB_NoAccess = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PAN_Verlauf = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.BUT_Save = New System.Windows.Forms.Button()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.FRA_Transponder.SuspendLayout()
        Me.FRA_Devices.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.ContextMenuAccessList.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.ContextMenuNoAccessList.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PAN_Verlauf.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.SuspendLayout()
        '
        'FRA_Transponder
        '
        Me.FRA_Transponder.BackColor = System.Drawing.SystemColors.Window
        Me.FRA_Transponder.Controls.Add(Me.DTP_to)
        Me.FRA_Transponder.Controls.Add(Me.DTP_from)
        Me.FRA_Transponder.Controls.Add(Me.TXT_TrdType)
        Me.FRA_Transponder.Controls.Add(Me.TXT_To)
        Me.FRA_Transponder.Controls.Add(Me.TXT_From)
        Me.FRA_Transponder.Controls.Add(Me.TXT_Valid)
        Me.FRA_Transponder.Controls.Add(Me.LAB_Lastname)
        Me.FRA_Transponder.Controls.Add(Me.LAB_Firstname)
        Me.FRA_Transponder.Controls.Add(Me.TXT_Lastname)
        Me.FRA_Transponder.Controls.Add(Me.TXT_SerialNumber)
        Me.FRA_Transponder.Controls.Add(Me.TXT_Firstname)
        Me.FRA_Transponder.Controls.Add(Me.LAB_SerialNumber)
        Me.FRA_Transponder.Controls.Add(Me.LAB_TrdType)
        Me.FRA_Transponder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FRA_Transponder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRA_Transponder.ForeColor = System.Drawing.Color.Black
        Me.FRA_Transponder.Location = New System.Drawing.Point(0, 0)
        Me.FRA_Transponder.Name = "FRA_Transponder"
        Me.FRA_Transponder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FRA_Transponder.Size = New System.Drawing.Size(270, 510)
        Me.FRA_Transponder.TabIndex = 4
        Me.FRA_Transponder.TabStop = False
        '
        'DTP_to
        '
        Me.DTP_to.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTP_to.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_to.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_to.Location = New System.Drawing.Point(108, 175)
        Me.DTP_to.MaxDate = New Date(2099, 12, 31, 23, 59, 59, 0)
        Me.DTP_to.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DTP_to.Name = "DTP_to"
        Me.DTP_to.ShowUpDown = True
        Me.DTP_to.Size = New System.Drawing.Size(156, 21)
        Me.DTP_to.TabIndex = 4
        '
        'DTP_from
        '
        Me.DTP_from.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTP_from.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_from.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_from.Location = New System.Drawing.Point(107, 148)
        Me.DTP_from.MaxDate = New Date(2099, 12, 31, 23, 59, 59, 0)
        Me.DTP_from.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DTP_from.Name = "DTP_from"
        Me.DTP_from.ShowUpDown = True
        Me.DTP_from.Size = New System.Drawing.Size(157, 21)
        Me.DTP_from.TabIndex = 3
        '
        'TXT_TrdType
        '
        Me.TXT_TrdType.AcceptsReturn = True
        Me.TXT_TrdType.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_TrdType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_TrdType.Enabled = False
        Me.TXT_TrdType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TrdType.ForeColor = System.Drawing.Color.Black
        Me.TXT_TrdType.Location = New System.Drawing.Point(139, 40)
        Me.TXT_TrdType.MaxLength = 0
        Me.TXT_TrdType.Name = "TXT_TrdType"
        Me.TXT_TrdType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_TrdType.Size = New System.Drawing.Size(125, 21)
        Me.TXT_TrdType.TabIndex = 23
        Me.TXT_TrdType.TabStop = False
        '
        'TXT_To
        '
        Me.TXT_To.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_To.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_To.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_To.ForeColor = System.Drawing.Color.Black
        Me.TXT_To.Location = New System.Drawing.Point(6, 181)
        Me.TXT_To.Name = "TXT_To"
        Me.TXT_To.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_To.Size = New System.Drawing.Size(73, 17)
        Me.TXT_To.TabIndex = 20
        Me.TXT_To.Text = "To:"
        '
        'TXT_From
        '
        Me.TXT_From.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_From.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_From.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_From.ForeColor = System.Drawing.Color.Black
        Me.TXT_From.Location = New System.Drawing.Point(6, 154)
        Me.TXT_From.Name = "TXT_From"
        Me.TXT_From.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_From.Size = New System.Drawing.Size(73, 17)
        Me.TXT_From.TabIndex = 19
        Me.TXT_From.Text = "From:"
        '
        'TXT_Valid
        '
        Me.TXT_Valid.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_Valid.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_Valid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_Valid.ForeColor = System.Drawing.Color.Black
        Me.TXT_Valid.Location = New System.Drawing.Point(6, 124)
        Me.TXT_Valid.Name = "TXT_Valid"
        Me.TXT_Valid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_Valid.Size = New System.Drawing.Size(73, 17)
        Me.TXT_Valid.TabIndex = 18
        Me.TXT_Valid.Text = "Valid"
        '
        'LAB_Lastname
        '
        Me.LAB_Lastname.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_Lastname.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_Lastname.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_Lastname.ForeColor = System.Drawing.Color.Black
        Me.LAB_Lastname.Location = New System.Drawing.Point(6, 97)
        Me.LAB_Lastname.Name = "LAB_Lastname"
        Me.LAB_Lastname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_Lastname.Size = New System.Drawing.Size(81, 17)
        Me.LAB_Lastname.TabIndex = 17
        Me.LAB_Lastname.Text = "Last name"
        '
        'LAB_Firstname
        '
        Me.LAB_Firstname.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_Firstname.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_Firstname.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_Firstname.ForeColor = System.Drawing.Color.Black
        Me.LAB_Firstname.Location = New System.Drawing.Point(6, 70)
        Me.LAB_Firstname.Name = "LAB_Firstname"
        Me.LAB_Firstname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_Firstname.Size = New System.Drawing.Size(81, 17)
        Me.LAB_Firstname.TabIndex = 16
        Me.LAB_Firstname.Text = "First name"
        '
        'TXT_Lastname
        '
        Me.TXT_Lastname.AcceptsReturn = True
        Me.TXT_Lastname.BackColor = System.Drawing.Color.FromArgb(235, 235, 235)
        Me.TXT_Lastname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_Lastname.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_Lastname.ForeColor = System.Drawing.Color.Black
        Me.TXT_Lastname.Location = New System.Drawing.Point(107, 94)
        Me.TXT_Lastname.MaxLength = 20
        Me.TXT_Lastname.Name = "TXT_Lastname"
        Me.TXT_Lastname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_Lastname.Size = New System.Drawing.Size(157, 21)
        Me.TXT_Lastname.TabIndex = 2
        '
        'TXT_SerialNumber
        '
        Me.TXT_SerialNumber.AcceptsReturn = True
        Me.TXT_SerialNumber.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_SerialNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_SerialNumber.Enabled = False
        Me.TXT_SerialNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_SerialNumber.ForeColor = System.Drawing.Color.Black
        Me.TXT_SerialNumber.Location = New System.Drawing.Point(139, 12)
        Me.TXT_SerialNumber.MaxLength = 0
        Me.TXT_SerialNumber.Name = "TXT_SerialNumber"
        Me.TXT_SerialNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_SerialNumber.Size = New System.Drawing.Size(125, 21)
        Me.TXT_SerialNumber.TabIndex = 7
        Me.TXT_SerialNumber.TabStop = False
        '
        'TXT_Firstname
        '
        Me.TXT_Firstname.AcceptsReturn = True
        Me.TXT_Firstname.BackColor = System.Drawing.Color.FromArgb(235, 235, 235)
        Me.TXT_Firstname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_Firstname.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_Firstname.ForeColor = System.Drawing.Color.Black
        Me.TXT_Firstname.Location = New System.Drawing.Point(107, 67)
        Me.TXT_Firstname.MaxLength = 20
        Me.TXT_Firstname.Name = "TXT_Firstname"
        Me.TXT_Firstname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_Firstname.Size = New System.Drawing.Size(157, 21)
        Me.TXT_Firstname.TabIndex = 1
        '
        'LAB_SerialNumber
        '
        Me.LAB_SerialNumber.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_SerialNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_SerialNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_SerialNumber.ForeColor = System.Drawing.Color.Black
        Me.LAB_SerialNumber.Location = New System.Drawing.Point(6, 16)
        Me.LAB_SerialNumber.Name = "LAB_SerialNumber"
        Me.LAB_SerialNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_SerialNumber.Size = New System.Drawing.Size(129, 17)
        Me.LAB_SerialNumber.TabIndex = 8
        Me.LAB_SerialNumber.Text = "Transponder-ID"
        '
        'LAB_TrdType
        '
        Me.LAB_TrdType.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_TrdType.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_TrdType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_TrdType.ForeColor = System.Drawing.Color.Black
        Me.LAB_TrdType.Location = New System.Drawing.Point(6, 43)
        Me.LAB_TrdType.Name = "LAB_TrdType"
        Me.LAB_TrdType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_TrdType.Size = New System.Drawing.Size(129, 25)
        Me.LAB_TrdType.TabIndex = 5
        Me.LAB_TrdType.Text = "Type"
        '
        'FRA_Devices
        '
        Me.FRA_Devices.BackColor = System.Drawing.SystemColors.Window
        Me.FRA_Devices.Controls.Add(Me.Panel12)
        Me.FRA_Devices.Controls.Add(Me.Panel8)
        Me.FRA_Devices.Controls.Add(Me.Panel4)
        Me.FRA_Devices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FRA_Devices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRA_Devices.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FRA_Devices.Location = New System.Drawing.Point(0, 0)
        Me.FRA_Devices.Name = "FRA_Devices"
        Me.FRA_Devices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FRA_Devices.Size = New System.Drawing.Size(460, 510)
        Me.FRA_Devices.TabIndex = 9
        Me.FRA_Devices.TabStop = False
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Panel16)
        Me.Panel12.Controls.Add(Me.Panel15)
        Me.Panel12.Controls.Add(Me.Panel13)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(243, 17)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(0, 490)
        Me.Panel12.TabIndex = 24
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.BUT_Remove)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel16.Location = New System.Drawing.Point(0, 358)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(0, 132)
        Me.Panel16.TabIndex = 14
        '
        'BUT_Remove
        '
        Me.BUT_Remove.BackColor = System.Drawing.SystemColors.Control
        Me.BUT_Remove.Cursor = System.Windows.Forms.Cursors.Default
        Me.BUT_Remove.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BUT_Remove.ForeColor = System.Drawing.Color.Black
        Me.BUT_Remove.Location = New System.Drawing.Point(12, 0)
        Me.BUT_Remove.Name = "BUT_Remove"
        Me.BUT_Remove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BUT_Remove.Size = New System.Drawing.Size(24, 120)
        Me.BUT_Remove.TabIndex = 8
        Me.BUT_Remove.Text = ">"
        Me.BUT_Remove.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.BUT_Add)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel15.Location = New System.Drawing.Point(0, 35)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(0, 132)
        Me.Panel15.TabIndex = 13
        '
        'BUT_Add
        '
        Me.BUT_Add.BackColor = System.Drawing.SystemColors.Control
        Me.BUT_Add.Cursor = System.Windows.Forms.Cursors.Default
        Me.BUT_Add.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BUT_Add.ForeColor = System.Drawing.Color.Black
        Me.BUT_Add.Location = New System.Drawing.Point(12, 12)
        Me.BUT_Add.Name = "BUT_Add"
        Me.BUT_Add.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BUT_Add.Size = New System.Drawing.Size(24, 120)
        Me.BUT_Add.TabIndex = 6
        Me.BUT_Add.Text = "<"
        Me.BUT_Add.UseVisualStyleBackColor = False
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.Controls.Add(Me.Panel19)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(0, 35)
        Me.Panel13.TabIndex = 12
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(230, 0, 51)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel14.Location = New System.Drawing.Point(0, 28)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(0, 1)
        Me.Panel14.TabIndex = 0
        '
        'Panel19
        '
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel19.Location = New System.Drawing.Point(0, 29)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(0, 6)
        Me.Panel19.TabIndex = 29
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Panel11)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(3, 17)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(240, 490)
        Me.Panel8.TabIndex = 23
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.LST_Access)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 35)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(240, 455)
        Me.Panel11.TabIndex = 1
        '
        'LST_Access
        '
        Me.LST_Access.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.LST_Access.ContextMenuStrip = Me.ContextMenuAccessList
        Me.LST_Access.Cursor = System.Windows.Forms.Cursors.Default
        Me.LST_Access.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LST_Access.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LST_Access.ForeColor = System.Drawing.Color.Black
        Me.LST_Access.Location = New System.Drawing.Point(0, 0)
        Me.LST_Access.Name = "LST_Access"
        Me.LST_Access.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LST_Access.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.LST_Access.Size = New System.Drawing.Size(240, 446)
        Me.LST_Access.Sorted = True
        Me.LST_Access.TabIndex = 7
        '
        'ContextMenuAccessList
        '
        Me.ContextMenuAccessList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MI_AccessList_SelectAll, Me.MI_AccessList_DeselectAll, Me.ToolStripMenuItem1, Me.MI_AccessList_ShowDetails, Me.MI_AccessList_ChangeTimezone})
        Me.ContextMenuAccessList.Name = "ContextMenuStrip1"
        Me.ContextMenuAccessList.Size = New System.Drawing.Size(157, 98)
        '
        'MI_AccessList_SelectAll
        '
        Me.MI_AccessList_SelectAll.Name = "MI_AccessList_SelectAll"
        Me.MI_AccessList_SelectAll.Size = New System.Drawing.Size(156, 22)
        Me.MI_AccessList_SelectAll.Text = "SelectAll"
        '
        'MI_AccessList_DeselectAll
        '
        Me.MI_AccessList_DeselectAll.Name = "MI_AccessList_DeselectAll"
        Me.MI_AccessList_DeselectAll.Size = New System.Drawing.Size(156, 22)
        Me.MI_AccessList_DeselectAll.Text = "DeselectAll"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(153, 6)
        '
        'MI_AccessList_ShowDetails
        '
        Me.MI_AccessList_ShowDetails.Name = "MI_AccessList_ShowDetails"
        Me.MI_AccessList_ShowDetails.Size = New System.Drawing.Size(156, 22)
        Me.MI_AccessList_ShowDetails.Text = "ShowDetails"
        '
        'MI_AccessList_ChangeTimezone
        '
        Me.MI_AccessList_ChangeTimezone.Name = "MI_AccessList_ChangeTimezone"
        Me.MI_AccessList_ChangeTimezone.Size = New System.Drawing.Size(156, 22)
        Me.MI_AccessList_ChangeTimezone.Text = "ChangeTimezone"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Controls.Add(Me.LAB_Access)
        Me.Panel9.Controls.Add(Me.Panel31)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(240, 35)
        Me.Panel9.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(230, 0, 51)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 28)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(240, 1)
        Me.Panel10.TabIndex = 0
        '
        'LAB_Access
        '
        Me.LAB_Access.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_Access.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_Access.Dock = System.Windows.Forms.DockStyle.Top
        Me.LAB_Access.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_Access.ForeColor = System.Drawing.Color.Black
        Me.LAB_Access.Location = New System.Drawing.Point(0, 0)
        Me.LAB_Access.Name = "LAB_Access"
        Me.LAB_Access.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_Access.Size = New System.Drawing.Size(240, 26)
        Me.LAB_Access.TabIndex = 12
        Me.LAB_Access.Text = "access"
        Me.LAB_Access.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel31
        '
        Me.Panel31.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel31.Location = New System.Drawing.Point(0, 29)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(240, 6)
        Me.Panel31.TabIndex = 29
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(217, 17)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(240, 490)
        Me.Panel4.TabIndex = 22
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.LST_NoAccess)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 35)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(240, 455)
        Me.Panel7.TabIndex = 15
        '
        'LST_NoAccess
        '
        Me.LST_NoAccess.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.LST_NoAccess.ContextMenuStrip = Me.ContextMenuNoAccessList
        Me.LST_NoAccess.Cursor = System.Windows.Forms.Cursors.Default
        Me.LST_NoAccess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LST_NoAccess.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LST_NoAccess.ForeColor = System.Drawing.Color.Black
        Me.LST_NoAccess.Location = New System.Drawing.Point(0, 0)
        Me.LST_NoAccess.Name = "LST_NoAccess"
        Me.LST_NoAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LST_NoAccess.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.LST_NoAccess.Size = New System.Drawing.Size(240, 446)
        Me.LST_NoAccess.Sorted = True
        Me.LST_NoAccess.TabIndex = 14
        '
        'ContextMenuNoAccessList
        '
        Me.ContextMenuNoAccessList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MI_NoAccessList_SelectAll, Me.MI_NoAccessList_DeselectAll})
        Me.ContextMenuNoAccessList.Name = "ContextMenuNoAccessList"
        Me.ContextMenuNoAccessList.Size = New System.Drawing.Size(127, 48)
        '
        'MI_NoAccessList_SelectAll
        '
        Me.MI_NoAccessList_SelectAll.Name = "MI_NoAccessList_SelectAll"
        Me.MI_NoAccessList_SelectAll.Size = New System.Drawing.Size(126, 22)
        Me.MI_NoAccessList_SelectAll.Text = "SelectAll"
        '
        'MI_NoAccessList_DeselectAll
        '
        Me.MI_NoAccessList_DeselectAll.Name = "MI_NoAccessList_DeselectAll"
        Me.MI_NoAccessList_DeselectAll.Size = New System.Drawing.Size(126, 22)
        Me.MI_NoAccessList_DeselectAll.Text = "DeselectAll"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.LAB_NoAccess)
        Me.Panel5.Controls.Add(Me.Panel20)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(240, 35)
        Me.Panel5.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(230, 0, 51)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 28)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(240, 1)
        Me.Panel6.TabIndex = 0
        '
        'LAB_NoAccess
        '
        Me.LAB_NoAccess.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_NoAccess.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_NoAccess.Dock = System.Windows.Forms.DockStyle.Top
        Me.LAB_NoAccess.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_NoAccess.ForeColor = System.Drawing.Color.Black
        Me.LAB_NoAccess.Location = New System.Drawing.Point(0, 0)
        Me.LAB_NoAccess.Name = "LAB_NoAccess"
        Me.LAB_NoAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_NoAccess.Size = New System.Drawing.Size(240, 26)
        Me.LAB_NoAccess.TabIndex = 21
        Me.LAB_NoAccess.Text = "no access"
        Me.LAB_NoAccess.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Panel20
        '
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel20.Location = New System.Drawing.Point(0, 29)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(240, 6)
        Me.Panel20.TabIndex = 29
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.FRA_Transponder)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(491, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(270, 510)
        Me.Panel2.TabIndex = 11
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.FRA_Devices)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(31, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(460, 510)
        Me.Panel3.TabIndex = 12
        '
        'PAN_Verlauf
        '
        Me.PAN_Verlauf.Controls.Add(Me.Panel1)
        Me.PAN_Verlauf.Controls.Add(Me.Panel17)
        Me.PAN_Verlauf.Controls.Add(Me.Panel18)
        Me.PAN_Verlauf.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PAN_Verlauf.Location = New System.Drawing.Point(0, 522)
        Me.PAN_Verlauf.Name = "PAN_Verlauf"
        Me.PAN_Verlauf.Size = New System.Drawing.Size(792, 51)
        Me.PAN_Verlauf.TabIndex = 13
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel26)
        Me.Panel1.Controls.Add(Me.Panel25)
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 33)
        Me.Panel1.TabIndex = 13
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.BUT_Save)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel26.Location = New System.Drawing.Point(561, 0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(200, 33)
        Me.Panel26.TabIndex = 7
        '
        'BUT_Save
        '
        Me.BUT_Save.BackColor = System.Drawing.Color.FromArgb(199, 199, 199)
        Me.BUT_Save.Cursor = System.Windows.Forms.Cursors.Default
        Me.BUT_Save.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BUT_Save.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BUT_Save.ForeColor = System.Drawing.Color.Black
        Me.BUT_Save.Location = New System.Drawing.Point(0, 0)
        Me.BUT_Save.Name = "BUT_Save"
        Me.BUT_Save.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BUT_Save.Size = New System.Drawing.Size(200, 33)
        Me.BUT_Save.TabIndex = 9
        Me.BUT_Save.Text = "&Save configuration"
        Me.BUT_Save.UseVisualStyleBackColor = False
        '
        'Panel25
        '
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel25.Location = New System.Drawing.Point(761, 0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(31, 33)
        Me.Panel25.TabIndex = 6
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(235, 235, 235)
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Black
        Me.btnBack.Location = New System.Drawing.Point(31, 0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(100, 33)
        Me.btnBack.TabIndex = 10
        Me.btnBack.Text = "back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(0, 1)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(792, 6)
        Me.Panel17.TabIndex = 12
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.FromArgb(230, 0, 51)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(792, 1)
        Me.Panel18.TabIndex = 9
        '
        'Panel28
        '
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel28.Location = New System.Drawing.Point(0, 516)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(792, 6)
        Me.Panel28.TabIndex = 48
        '
        'Panel27
        '
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel27.Location = New System.Drawing.Point(0, 0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(792, 6)
        Me.Panel27.TabIndex = 49
        '
        'Panel29
        '
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel29.Location = New System.Drawing.Point(0, 6)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(31, 510)
        Me.Panel29.TabIndex = 50
        '
        'Panel30
        '
        Me.Panel30.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel30.Location = New System.Drawing.Point(761, 6)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(31, 510)
        Me.Panel30.TabIndex = 51
        '
        'edittranspondersF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnBack
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel30)
        Me.Controls.Add(Me.Panel29)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel28)
        Me.Controls.Add(Me.PAN_Verlauf)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "edittranspondersF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contoso ELSmobile"
        Me.FRA_Transponder.ResumeLayout(False)
        Me.FRA_Transponder.PerformLayout()
        Me.FRA_Devices.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.ContextMenuAccessList.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ContextMenuNoAccessList.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.PAN_Verlauf.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
