<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class infoF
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

    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TXT_System = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LAB_Version = New System.Windows.Forms.Label
        Me.TXT_DBDir = New System.Windows.Forms.TextBox
        Me.LAB_DBDir = New System.Windows.Forms.Label
        Me.LAB_CfRw = New System.Windows.Forms.Label
        Me.LAB_FeaturedDevices = New System.Windows.Forms.Label
        Me.LAB_FeaturedTransponders = New System.Windows.Forms.Label
        Me.LAB_Features = New System.Windows.Forms.Label
        Me.CHK_PcSerialOk = New System.Windows.Forms.CheckBox
        Me.LAB_Copyright1 = New System.Windows.Forms.Label
        Me.LAB_DllInfo = New System.Windows.Forms.Label
        Me.TXT_Info = New System.Windows.Forms.TextBox
        Me.TXT_DllInfo = New System.Windows.Forms.TextBox
        Me.LAB_Title = New System.Windows.Forms.Label
        Me.LAB_ModelId = New System.Windows.Forms.Label
        Me.LAB_Battery = New System.Windows.Forms.Label
        Me.LAB_Memory = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PAN_Verlauf = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnBack = New System.Windows.Forms.Button
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.PAN_Verlauf.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.Color.Black
        Me.Command1.Location = New System.Drawing.Point(47, 272)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(22, 22)
        Me.Command1.TabIndex = 25
        Me.Command1.Text = "?"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(147, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(236, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Norvik"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(75, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(308, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Security Systems Ltd."
        '
        'TXT_System
        '
        Me.TXT_System.AcceptsReturn = True
        Me.TXT_System.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_System.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_System.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_System.Enabled = False
        Me.TXT_System.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_System.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXT_System.Location = New System.Drawing.Point(151, 207)
        Me.TXT_System.MaxLength = 0
        Me.TXT_System.Name = "TXT_System"
        Me.TXT_System.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_System.Size = New System.Drawing.Size(230, 14)
        Me.TXT_System.TabIndex = 21
        Me.TXT_System.Text = "-"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(1, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(130, 15)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "System:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LAB_Version
        '
        Me.LAB_Version.BackColor = System.Drawing.Color.Transparent
        Me.LAB_Version.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_Version.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_Version.ForeColor = System.Drawing.Color.Black
        Me.LAB_Version.Location = New System.Drawing.Point(1, 78)
        Me.LAB_Version.Name = "LAB_Version"
        Me.LAB_Version.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_Version.Size = New System.Drawing.Size(130, 15)
        Me.LAB_Version.TabIndex = 5
        Me.LAB_Version.Text = "Version:"
        Me.LAB_Version.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TXT_DBDir
        '
        Me.TXT_DBDir.AcceptsReturn = True
        Me.TXT_DBDir.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_DBDir.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_DBDir.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_DBDir.Enabled = False
        Me.TXT_DBDir.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_DBDir.ForeColor = System.Drawing.Color.Black
        Me.TXT_DBDir.Location = New System.Drawing.Point(148, 132)
        Me.TXT_DBDir.MaxLength = 0
        Me.TXT_DBDir.Multiline = True
        Me.TXT_DBDir.Name = "TXT_DBDir"
        Me.TXT_DBDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_DBDir.Size = New System.Drawing.Size(233, 70)
        Me.TXT_DBDir.TabIndex = 19
        Me.TXT_DBDir.Text = "-"
        '
        'LAB_DBDir
        '
        Me.LAB_DBDir.BackColor = System.Drawing.Color.Transparent
        Me.LAB_DBDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_DBDir.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_DBDir.ForeColor = System.Drawing.Color.Black
        Me.LAB_DBDir.Location = New System.Drawing.Point(1, 132)
        Me.LAB_DBDir.Name = "LAB_DBDir"
        Me.LAB_DBDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_DBDir.Size = New System.Drawing.Size(130, 15)
        Me.LAB_DBDir.TabIndex = 18
        Me.LAB_DBDir.Text = "Database:"
        Me.LAB_DBDir.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LAB_CfRw
        '
        Me.LAB_CfRw.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_CfRw.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_CfRw.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_CfRw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LAB_CfRw.Location = New System.Drawing.Point(499, 54)
        Me.LAB_CfRw.Name = "LAB_CfRw"
        Me.LAB_CfRw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_CfRw.Size = New System.Drawing.Size(73, 15)
        Me.LAB_CfRw.TabIndex = 16
        Me.LAB_CfRw.Text = "CF-RW:"
        Me.LAB_CfRw.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LAB_CfRw.Visible = False
        '
        'LAB_FeaturedDevices
        '
        Me.LAB_FeaturedDevices.BackColor = System.Drawing.Color.Transparent
        Me.LAB_FeaturedDevices.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_FeaturedDevices.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_FeaturedDevices.ForeColor = System.Drawing.Color.Black
        Me.LAB_FeaturedDevices.Location = New System.Drawing.Point(148, 254)
        Me.LAB_FeaturedDevices.Name = "LAB_FeaturedDevices"
        Me.LAB_FeaturedDevices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_FeaturedDevices.Size = New System.Drawing.Size(233, 17)
        Me.LAB_FeaturedDevices.TabIndex = 24
        Me.LAB_FeaturedDevices.Text = "200 ELS devices"
        '
        'LAB_FeaturedTransponders
        '
        Me.LAB_FeaturedTransponders.BackColor = System.Drawing.Color.Transparent
        Me.LAB_FeaturedTransponders.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_FeaturedTransponders.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_FeaturedTransponders.ForeColor = System.Drawing.Color.Black
        Me.LAB_FeaturedTransponders.Location = New System.Drawing.Point(148, 271)
        Me.LAB_FeaturedTransponders.Name = "LAB_FeaturedTransponders"
        Me.LAB_FeaturedTransponders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_FeaturedTransponders.Size = New System.Drawing.Size(233, 17)
        Me.LAB_FeaturedTransponders.TabIndex = 26
        Me.LAB_FeaturedTransponders.Text = "3000 Transponders"
        '
        'LAB_Features
        '
        Me.LAB_Features.BackColor = System.Drawing.Color.Transparent
        Me.LAB_Features.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_Features.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_Features.ForeColor = System.Drawing.Color.Black
        Me.LAB_Features.Location = New System.Drawing.Point(-2, 254)
        Me.LAB_Features.Name = "LAB_Features"
        Me.LAB_Features.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_Features.Size = New System.Drawing.Size(133, 15)
        Me.LAB_Features.TabIndex = 23
        Me.LAB_Features.Text = "Features:"
        Me.LAB_Features.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CHK_PcSerialOk
        '
        Me.CHK_PcSerialOk.BackColor = System.Drawing.Color.Transparent
        Me.CHK_PcSerialOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHK_PcSerialOk.Enabled = False
        Me.CHK_PcSerialOk.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_PcSerialOk.ForeColor = System.Drawing.Color.Black
        Me.CHK_PcSerialOk.Location = New System.Drawing.Point(127, 234)
        Me.CHK_PcSerialOk.Name = "CHK_PcSerialOk"
        Me.CHK_PcSerialOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHK_PcSerialOk.Size = New System.Drawing.Size(254, 17)
        Me.CHK_PcSerialOk.TabIndex = 22
        Me.CHK_PcSerialOk.Text = "  PC serial ok"
        Me.CHK_PcSerialOk.UseVisualStyleBackColor = False
        '
        'LAB_Copyright1
        '
        Me.LAB_Copyright1.BackColor = System.Drawing.Color.Transparent
        Me.LAB_Copyright1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_Copyright1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_Copyright1.ForeColor = System.Drawing.Color.Black
        Me.LAB_Copyright1.Location = New System.Drawing.Point(75, 36)
        Me.LAB_Copyright1.Name = "LAB_Copyright1"
        Me.LAB_Copyright1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_Copyright1.Size = New System.Drawing.Size(70, 17)
        Me.LAB_Copyright1.TabIndex = 1
        Me.LAB_Copyright1.Text = "2008-2014 by"
        '
        'LAB_DllInfo
        '
        Me.LAB_DllInfo.BackColor = System.Drawing.Color.Transparent
        Me.LAB_DllInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_DllInfo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_DllInfo.ForeColor = System.Drawing.Color.Black
        Me.LAB_DllInfo.Location = New System.Drawing.Point(1, 104)
        Me.LAB_DllInfo.Name = "LAB_DllInfo"
        Me.LAB_DllInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_DllInfo.Size = New System.Drawing.Size(130, 15)
        Me.LAB_DllInfo.TabIndex = 7
        Me.LAB_DllInfo.Text = "DLL Info:"
        Me.LAB_DllInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TXT_Info
        '
        Me.TXT_Info.AcceptsReturn = True
        Me.TXT_Info.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_Info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_Info.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_Info.Enabled = False
        Me.TXT_Info.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_Info.ForeColor = System.Drawing.Color.Black
        Me.TXT_Info.Location = New System.Drawing.Point(151, 78)
        Me.TXT_Info.MaxLength = 0
        Me.TXT_Info.Name = "TXT_Info"
        Me.TXT_Info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_Info.Size = New System.Drawing.Size(230, 14)
        Me.TXT_Info.TabIndex = 6
        Me.TXT_Info.Text = "-"
        '
        'TXT_DllInfo
        '
        Me.TXT_DllInfo.AcceptsReturn = True
        Me.TXT_DllInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_DllInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_DllInfo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_DllInfo.Enabled = False
        Me.TXT_DllInfo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_DllInfo.ForeColor = System.Drawing.Color.Black
        Me.TXT_DllInfo.Location = New System.Drawing.Point(151, 104)
        Me.TXT_DllInfo.MaxLength = 0
        Me.TXT_DllInfo.Name = "TXT_DllInfo"
        Me.TXT_DllInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_DllInfo.Size = New System.Drawing.Size(230, 14)
        Me.TXT_DllInfo.TabIndex = 8
        Me.TXT_DllInfo.Text = "-"
        '
        'LAB_Title
        '
        Me.LAB_Title.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_Title.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_Title.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_Title.ForeColor = System.Drawing.Color.Black
        Me.LAB_Title.Location = New System.Drawing.Point(0, 6)
        Me.LAB_Title.Name = "LAB_Title"
        Me.LAB_Title.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_Title.Size = New System.Drawing.Size(381, 24)
        Me.LAB_Title.TabIndex = 0
        Me.LAB_Title.Text = "ELSmobile"
        Me.LAB_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LAB_ModelId
        '
        Me.LAB_ModelId.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_ModelId.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_ModelId.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_ModelId.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LAB_ModelId.Location = New System.Drawing.Point(499, 6)
        Me.LAB_ModelId.Name = "LAB_ModelId"
        Me.LAB_ModelId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_ModelId.Size = New System.Drawing.Size(73, 15)
        Me.LAB_ModelId.TabIndex = 9
        Me.LAB_ModelId.Text = "Model ID:"
        Me.LAB_ModelId.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LAB_ModelId.Visible = False
        '
        'LAB_Battery
        '
        Me.LAB_Battery.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_Battery.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_Battery.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_Battery.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LAB_Battery.Location = New System.Drawing.Point(499, 22)
        Me.LAB_Battery.Name = "LAB_Battery"
        Me.LAB_Battery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_Battery.Size = New System.Drawing.Size(73, 15)
        Me.LAB_Battery.TabIndex = 11
        Me.LAB_Battery.Text = "Battery:"
        Me.LAB_Battery.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LAB_Battery.Visible = False
        '
        'LAB_Memory
        '
        Me.LAB_Memory.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_Memory.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_Memory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_Memory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LAB_Memory.Location = New System.Drawing.Point(499, 38)
        Me.LAB_Memory.Name = "LAB_Memory"
        Me.LAB_Memory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_Memory.Size = New System.Drawing.Size(73, 15)
        Me.LAB_Memory.TabIndex = 13
        Me.LAB_Memory.Text = "Memory:"
        Me.LAB_Memory.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LAB_Memory.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(50, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(23, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "©"
        '
        'PAN_Verlauf
        '
        Me.PAN_Verlauf.Controls.Add(Me.Panel1)
        Me.PAN_Verlauf.Controls.Add(Me.Panel17)
        Me.PAN_Verlauf.Controls.Add(Me.Panel14)
        Me.PAN_Verlauf.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PAN_Verlauf.Location = New System.Drawing.Point(0, 304)
        Me.PAN_Verlauf.Name = "PAN_Verlauf"
        Me.PAN_Verlauf.Size = New System.Drawing.Size(394, 51)
        Me.PAN_Verlauf.TabIndex = 27
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 33)
        Me.Panel1.TabIndex = 13
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Black
        Me.btnBack.Location = New System.Drawing.Point(31, 0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(100, 33)
        Me.btnBack.TabIndex = 4
        Me.btnBack.Text = "back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(0, 1)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(394, 6)
        Me.Panel17.TabIndex = 12
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(394, 1)
        Me.Panel14.TabIndex = 9
        '
        'infoF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnBack
        Me.ClientSize = New System.Drawing.Size(394, 355)
        Me.Controls.Add(Me.PAN_Verlauf)
        Me.Controls.Add(Me.TXT_System)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LAB_Version)
        Me.Controls.Add(Me.TXT_DBDir)
        Me.Controls.Add(Me.LAB_DBDir)
        Me.Controls.Add(Me.LAB_CfRw)
        Me.Controls.Add(Me.LAB_FeaturedDevices)
        Me.Controls.Add(Me.LAB_FeaturedTransponders)
        Me.Controls.Add(Me.LAB_Features)
        Me.Controls.Add(Me.CHK_PcSerialOk)
        Me.Controls.Add(Me.LAB_Copyright1)
        Me.Controls.Add(Me.LAB_DllInfo)
        Me.Controls.Add(Me.TXT_Info)
        Me.Controls.Add(Me.TXT_DllInfo)
        Me.Controls.Add(Me.LAB_Title)
        Me.Controls.Add(Me.LAB_ModelId)
        Me.Controls.Add(Me.LAB_Battery)
        Me.Controls.Add(Me.LAB_Memory)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "infoF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "infoF"
        Me.PAN_Verlauf.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TXT_System As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LAB_Version As System.Windows.Forms.Label
    Public WithEvents TXT_DBDir As System.Windows.Forms.TextBox
    Public WithEvents LAB_DBDir As System.Windows.Forms.Label
    Public WithEvents LAB_CfRw As System.Windows.Forms.Label
    Public WithEvents LAB_FeaturedDevices As System.Windows.Forms.Label
    Public WithEvents LAB_FeaturedTransponders As System.Windows.Forms.Label
    Public WithEvents LAB_Features As System.Windows.Forms.Label
    Public WithEvents CHK_PcSerialOk As System.Windows.Forms.CheckBox
    Public WithEvents LAB_Copyright1 As System.Windows.Forms.Label
    Public WithEvents LAB_DllInfo As System.Windows.Forms.Label
    Public WithEvents TXT_Info As System.Windows.Forms.TextBox
    Public WithEvents TXT_DllInfo As System.Windows.Forms.TextBox
    Public WithEvents LAB_Title As System.Windows.Forms.Label
    Public WithEvents LAB_ModelId As System.Windows.Forms.Label
    Public WithEvents LAB_Battery As System.Windows.Forms.Label
    Public WithEvents LAB_Memory As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PAN_Verlauf As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
End Class
