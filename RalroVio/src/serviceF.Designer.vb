<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class serviceF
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picBattery = New System.Windows.Forms.PictureBox()
        Me.btnServiceAuth = New System.Windows.Forms.Button()
        Me.lblV28 = New System.Windows.Forms.Label()
        Me.lblV32 = New System.Windows.Forms.Label()
        Me.btnServiceReport = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lstService = New galrarel.ctrl_lst()
        Me.chkResetEE = New System.Windows.Forms.CheckBox()
        Me.lblV29 = New System.Windows.Forms.Label()
        Me.chkDumpData = New System.Windows.Forms.CheckBox()
        Me.pbService = New System.Windows.Forms.ProgressBar()
        Me.chkResetBattery = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        CType(Me.picBattery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'picBattery
        '
        Me.picBattery.BackColor = System.Drawing.Color.LightYellow
        Me.picBattery.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBattery.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBattery.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBattery.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picBattery.Location = New System.Drawing.Point(1, 18)
        Me.picBattery.Name = "picBattery"
        Me.picBattery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBattery.Size = New System.Drawing.Size(505, 118)
        Me.picBattery.TabIndex = 4
        Me.picBattery.TabStop = False
        '
        'btnServiceAuth
        '
        Me.btnServiceAuth.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnServiceAuth.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnServiceAuth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnServiceAuth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnServiceAuth.Location = New System.Drawing.Point(99, 34)
        Me.btnServiceAuth.Name = "btnServiceAuth"
        Me.btnServiceAuth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnServiceAuth.Size = New System.Drawing.Size(48, 28)
        Me.btnServiceAuth.TabIndex = 6
        Me.btnServiceAuth.Text = "Auth."
        Me.btnServiceAuth.UseVisualStyleBackColor = False
        '
        'lblV28
        '
        Me.lblV28.BackColor = System.Drawing.SystemColors.Window
        Me.lblV28.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblV28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblV28.ForeColor = System.Drawing.Color.Blue
        Me.lblV28.Location = New System.Drawing.Point(512, 60)
        Me.lblV28.Name = "lblV28"
        Me.lblV28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblV28.Size = New System.Drawing.Size(37, 17)
        Me.lblV28.TabIndex = 3
        Me.lblV28.Text = "2,8V"
        '
        'lblV32
        '
        Me.lblV32.BackColor = System.Drawing.SystemColors.Window
        Me.lblV32.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblV32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblV32.ForeColor = System.Drawing.Color.Blue
        Me.lblV32.Location = New System.Drawing.Point(512, 25)
        Me.lblV32.Name = "lblV32"
        Me.lblV32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblV32.Size = New System.Drawing.Size(37, 17)
        Me.lblV32.TabIndex = 1
        Me.lblV32.Text = "3,2V"
        '
        'btnServiceReport
        '
        Me.btnServiceReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnServiceReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnServiceReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnServiceReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnServiceReport.Location = New System.Drawing.Point(151, 34)
        Me.btnServiceReport.Name = "btnServiceReport"
        Me.btnServiceReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnServiceReport.Size = New System.Drawing.Size(96, 28)
        Me.btnServiceReport.TabIndex = 0
        Me.btnServiceReport.Text = "Bericht erstellen"
        Me.btnServiceReport.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.LightGray
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBack.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBack.Location = New System.Drawing.Point(7, 32)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(66, 33)
        Me.btnBack.TabIndex = 5
        Me.btnBack.Text = "back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(13, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(225, 17)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "DOM Service-Bericht"
        '
        'lstService
        '
        Me.lstService.AutoFocus = False
        Me.lstService.BackColor = System.Drawing.SystemColors.Window
        Me.lstService.BackColorDefault = System.Drawing.Color.Ivory
        Me.lstService.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstService.EditBackColor = System.Drawing.SystemColors.Window
        Me.lstService.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstService.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstService.ListIndex = -1
        Me.lstService.Location = New System.Drawing.Point(0, 0)
        Me.lstService.Name = "lstService"
        Me.lstService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstService.Size = New System.Drawing.Size(886, 433)
        Me.lstService.TabIndex = 0
        Me.lstService.ToolTipText = ""
        '
        'chkResetEE
        '
        Me.chkResetEE.AutoSize = True
        Me.chkResetEE.Location = New System.Drawing.Point(350, 40)
        Me.chkResetEE.Name = "chkResetEE"
        Me.chkResetEE.Size = New System.Drawing.Size(71, 17)
        Me.chkResetEE.TabIndex = 2
        Me.chkResetEE.Text = "Reset EE"
        Me.chkResetEE.UseVisualStyleBackColor = True
        Me.chkResetEE.Visible = False
        '
        'lblV29
        '
        Me.lblV29.BackColor = System.Drawing.Color.White
        Me.lblV29.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblV29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblV29.ForeColor = System.Drawing.Color.Blue
        Me.lblV29.Location = New System.Drawing.Point(512, 48)
        Me.lblV29.Name = "lblV29"
        Me.lblV29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblV29.Size = New System.Drawing.Size(37, 17)
        Me.lblV29.TabIndex = 2
        Me.lblV29.Text = "2,9V"
        '
        'chkDumpData
        '
        Me.chkDumpData.AutoSize = True
        Me.chkDumpData.Location = New System.Drawing.Point(430, 40)
        Me.chkDumpData.Name = "chkDumpData"
        Me.chkDumpData.Size = New System.Drawing.Size(118, 17)
        Me.chkDumpData.TabIndex = 3
        Me.chkDumpData.Text = "Dump EEprom data"
        Me.chkDumpData.UseVisualStyleBackColor = True
        Me.chkDumpData.Visible = False
        '
        'pbService
        '
        Me.pbService.Location = New System.Drawing.Point(3, 3)
        Me.pbService.Name = "pbService"
        Me.pbService.Size = New System.Drawing.Size(505, 23)
        Me.pbService.TabIndex = 4
        Me.pbService.Visible = False
        '
        'chkResetBattery
        '
        Me.chkResetBattery.AutoSize = True
        Me.chkResetBattery.Location = New System.Drawing.Point(254, 40)
        Me.chkResetBattery.Name = "chkResetBattery"
        Me.chkResetBattery.Size = New System.Drawing.Size(85, 17)
        Me.chkResetBattery.TabIndex = 1
        Me.chkResetBattery.Text = "Battery reset"
        Me.chkResetBattery.UseVisualStyleBackColor = True
        Me.chkResetBattery.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblV28)
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Controls.Add(Me.lblV32)
        Me.Panel1.Controls.Add(Me.picBattery)
        Me.Panel1.Controls.Add(Me.lblV29)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(886, 140)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstService)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 140)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(886, 438)
        Me.Panel2.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.pbService)
        Me.Panel3.Controls.Add(Me.btnBack)
        Me.Panel3.Controls.Add(Me.btnServiceReport)
        Me.Panel3.Controls.Add(Me.btnServiceAuth)
        Me.Panel3.Controls.Add(Me.chkResetBattery)
        Me.Panel3.Controls.Add(Me.chkResetEE)
        Me.Panel3.Controls.Add(Me.chkDumpData)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 578)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(886, 70)
        Me.Panel3.TabIndex = 0
        '
        'serviceF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.btnBack
        Me.ClientSize = New System.Drawing.Size(886, 648)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "serviceF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "serviceF"
        CType(Me.picBattery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents picBattery As System.Windows.Forms.PictureBox
    Public WithEvents btnServiceAuth As System.Windows.Forms.Button
    Public WithEvents lblV28 As System.Windows.Forms.Label
    Public WithEvents lblV32 As System.Windows.Forms.Label
    Public WithEvents btnServiceReport As System.Windows.Forms.Button
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lstService As galrarel.ctrl_lst
    Friend WithEvents chkResetEE As System.Windows.Forms.CheckBox
    Public WithEvents lblV29 As System.Windows.Forms.Label
    Friend WithEvents chkDumpData As System.Windows.Forms.CheckBox
    Friend WithEvents pbService As System.Windows.Forms.ProgressBar
    Friend WithEvents chkResetBattery As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
