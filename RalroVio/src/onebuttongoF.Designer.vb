<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class onebuttongoF
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(onebuttongoF))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picBatterie = New System.Windows.Forms.PictureBox
        Me.btnStop = New System.Windows.Forms.Button
        Me.txtOneButtonGoStatusMessages = New System.Windows.Forms.TextBox
        Me.pbStatus = New System.Windows.Forms.ProgressBar
        Me.lblStatus = New System.Windows.Forms.Label
        Me.PAN_Verlauf = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.picBatterie2 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnBack = New System.Windows.Forms.Button
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        CType(Me.picBatterie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PAN_Verlauf.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.picBatterie2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'picBatterie
        '
        Me.picBatterie.BackColor = System.Drawing.SystemColors.Window
        Me.picBatterie.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBatterie.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBatterie.ForeColor = System.Drawing.Color.White
        Me.picBatterie.Image = CType(resources.GetObject("picBatterie.Image"), System.Drawing.Image)
        Me.picBatterie.Location = New System.Drawing.Point(0, 8)
        Me.picBatterie.Name = "picBatterie"
        Me.picBatterie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBatterie.Size = New System.Drawing.Size(60, 17)
        Me.picBatterie.TabIndex = 5
        Me.picBatterie.TabStop = False
        Me.picBatterie.Visible = False
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.Red
        Me.btnStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStop.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.ForeColor = System.Drawing.Color.Black
        Me.btnStop.Location = New System.Drawing.Point(137, 8)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnStop.Size = New System.Drawing.Size(60, 25)
        Me.btnStop.TabIndex = 4
        Me.btnStop.Text = "STOP!"
        Me.btnStop.UseVisualStyleBackColor = False
        Me.btnStop.Visible = False
        '
        'txtOneButtonGoStatusMessages
        '
        Me.txtOneButtonGoStatusMessages.AcceptsReturn = True
        Me.txtOneButtonGoStatusMessages.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtOneButtonGoStatusMessages.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOneButtonGoStatusMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOneButtonGoStatusMessages.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOneButtonGoStatusMessages.ForeColor = System.Drawing.Color.Black
        Me.txtOneButtonGoStatusMessages.Location = New System.Drawing.Point(31, 6)
        Me.txtOneButtonGoStatusMessages.MaxLength = 0
        Me.txtOneButtonGoStatusMessages.Multiline = True
        Me.txtOneButtonGoStatusMessages.Name = "txtOneButtonGoStatusMessages"
        Me.txtOneButtonGoStatusMessages.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOneButtonGoStatusMessages.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOneButtonGoStatusMessages.Size = New System.Drawing.Size(434, 357)
        Me.txtOneButtonGoStatusMessages.TabIndex = 0
        Me.txtOneButtonGoStatusMessages.TabStop = False
        '
        'pbStatus
        '
        Me.pbStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.pbStatus.Location = New System.Drawing.Point(0, 6)
        Me.pbStatus.Name = "pbStatus"
        Me.pbStatus.Size = New System.Drawing.Size(100, 21)
        Me.pbStatus.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbStatus.TabIndex = 3
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Window
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(415, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(81, 33)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "lblStatus"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PAN_Verlauf
        '
        Me.PAN_Verlauf.Controls.Add(Me.Panel1)
        Me.PAN_Verlauf.Controls.Add(Me.Panel17)
        Me.PAN_Verlauf.Controls.Add(Me.Panel14)
        Me.PAN_Verlauf.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PAN_Verlauf.Location = New System.Drawing.Point(0, 369)
        Me.PAN_Verlauf.Name = "PAN_Verlauf"
        Me.PAN_Verlauf.Size = New System.Drawing.Size(496, 51)
        Me.PAN_Verlauf.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.btnStop)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(496, 33)
        Me.Panel1.TabIndex = 13
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.picBatterie)
        Me.Panel4.Controls.Add(Me.picBatterie2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(237, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(72, 33)
        Me.Panel4.TabIndex = 7
        '
        'picBatterie2
        '
        Me.picBatterie2.BackColor = System.Drawing.SystemColors.Window
        Me.picBatterie2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBatterie2.ErrorImage = CType(resources.GetObject("picBatterie2.ErrorImage"), System.Drawing.Image)
        Me.picBatterie2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBatterie2.ForeColor = System.Drawing.Color.White
        Me.picBatterie2.Image = CType(resources.GetObject("picBatterie2.Image"), System.Drawing.Image)
        Me.picBatterie2.InitialImage = CType(resources.GetObject("picBatterie2.InitialImage"), System.Drawing.Image)
        Me.picBatterie2.Location = New System.Drawing.Point(8, 2)
        Me.picBatterie2.Name = "picBatterie2"
        Me.picBatterie2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBatterie2.Size = New System.Drawing.Size(60, 17)
        Me.picBatterie2.TabIndex = 6
        Me.picBatterie2.TabStop = False
        Me.picBatterie2.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.pbStatus)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(309, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(100, 33)
        Me.Panel3.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(409, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(6, 33)
        Me.Panel2.TabIndex = 5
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
        Me.Panel17.Size = New System.Drawing.Size(496, 6)
        Me.Panel17.TabIndex = 12
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(496, 1)
        Me.Panel14.TabIndex = 9
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(496, 6)
        Me.Panel5.TabIndex = 10
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 363)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(496, 6)
        Me.Panel6.TabIndex = 11
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(0, 6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(31, 357)
        Me.Panel7.TabIndex = 12
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel8.Location = New System.Drawing.Point(465, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(31, 357)
        Me.Panel8.TabIndex = 13
        '
        'onebuttongoF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnBack
        Me.ClientSize = New System.Drawing.Size(496, 420)
        Me.Controls.Add(Me.txtOneButtonGoStatusMessages)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.PAN_Verlauf)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "onebuttongoF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "onebuttongoF"
        CType(Me.picBatterie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PAN_Verlauf.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.picBatterie2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents picBatterie As System.Windows.Forms.PictureBox
    Public WithEvents btnStop As System.Windows.Forms.Button
    Public WithEvents txtOneButtonGoStatusMessages As System.Windows.Forms.TextBox
    Friend WithEvents pbStatus As System.Windows.Forms.ProgressBar
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents PAN_Verlauf As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Public WithEvents picBatterie2 As System.Windows.Forms.PictureBox
End Class
