<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class transpondersF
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(transpondersF))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picTop = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.TXT_TrdCnt = New System.Windows.Forms.TextBox
        Me.lvTransponders = New System.Windows.Forms.ListView
        Me.cmsTransponder = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.imgSmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TIM_MenuAction = New System.Windows.Forms.Timer(Me.components)
        Me.PAN_Verlauf = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.BUT_AddTransponder = New System.Windows.Forms.Button
        Me.BUT_Back = New System.Windows.Forms.Button
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PAN_Verlauf.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTop
        '
        Me.picTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTop.Location = New System.Drawing.Point(12, 12)
        Me.picTop.Name = "picTop"
        Me.picTop.Size = New System.Drawing.Size(32, 32)
        Me.picTop.TabIndex = 1
        Me.picTop.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(27, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(200, 25)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "Transponders"
        '
        'TXT_TrdCnt
        '
        Me.TXT_TrdCnt.AcceptsReturn = True
        Me.TXT_TrdCnt.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_TrdCnt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_TrdCnt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_TrdCnt.Enabled = False
        Me.TXT_TrdCnt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TrdCnt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXT_TrdCnt.Location = New System.Drawing.Point(256, 29)
        Me.TXT_TrdCnt.MaxLength = 0
        Me.TXT_TrdCnt.Name = "TXT_TrdCnt"
        Me.TXT_TrdCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_TrdCnt.Size = New System.Drawing.Size(84, 14)
        Me.TXT_TrdCnt.TabIndex = 18
        Me.TXT_TrdCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvTransponders
        '
        Me.lvTransponders.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lvTransponders.ContextMenuStrip = Me.cmsTransponder
        Me.lvTransponders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTransponders.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvTransponders.ForeColor = System.Drawing.Color.Black
        Me.lvTransponders.FullRowSelect = True
        Me.lvTransponders.HideSelection = False
        Me.lvTransponders.Location = New System.Drawing.Point(0, 0)
        Me.lvTransponders.MultiSelect = False
        Me.lvTransponders.Name = "lvTransponders"
        Me.lvTransponders.ShowGroups = False
        Me.lvTransponders.Size = New System.Drawing.Size(280, 342)
        Me.lvTransponders.SmallImageList = Me.imgSmallIcons
        Me.lvTransponders.TabIndex = 19
        Me.lvTransponders.UseCompatibleStateImageBehavior = False
        Me.lvTransponders.View = System.Windows.Forms.View.Details
        '
        'cmsTransponder
        '
        Me.cmsTransponder.Name = "cmsTransponder"
        Me.cmsTransponder.Size = New System.Drawing.Size(61, 4)
        '
        'imgSmallIcons
        '
        Me.imgSmallIcons.ImageStream = CType(resources.GetObject("imgSmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSmallIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.imgSmallIcons.Images.SetKeyName(0, "HITAG2")
        Me.imgSmallIcons.Images.SetKeyName(1, "HITAG1_SG")
        Me.imgSmallIcons.Images.SetKeyName(2, "HITAG1_SO")
        Me.imgSmallIcons.Images.SetKeyName(3, "HITAG1")
        Me.imgSmallIcons.Images.SetKeyName(4, "HITAGS")
        Me.imgSmallIcons.Images.SetKeyName(5, "EM1")
        Me.imgSmallIcons.Images.SetKeyName(6, "EM2")
        Me.imgSmallIcons.Images.SetKeyName(7, "DEISTER2")
        Me.imgSmallIcons.Images.SetKeyName(8, "DEISTER3")
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblTitle)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.picTop)
        Me.Panel3.Controls.Add(Me.TXT_TrdCnt)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(342, 48)
        Me.Panel3.TabIndex = 21
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 1)
        Me.Panel1.TabIndex = 19
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.lvTransponders)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(31, 54)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(280, 342)
        Me.Panel4.TabIndex = 22
        '
        'TIM_MenuAction
        '
        '
        'PAN_Verlauf
        '
        Me.PAN_Verlauf.Controls.Add(Me.Panel2)
        Me.PAN_Verlauf.Controls.Add(Me.Panel17)
        Me.PAN_Verlauf.Controls.Add(Me.Panel14)
        Me.PAN_Verlauf.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PAN_Verlauf.Location = New System.Drawing.Point(0, 402)
        Me.PAN_Verlauf.Name = "PAN_Verlauf"
        Me.PAN_Verlauf.Size = New System.Drawing.Size(342, 51)
        Me.PAN_Verlauf.TabIndex = 23
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.BUT_Back)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(342, 33)
        Me.Panel2.TabIndex = 12
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.BUT_AddTransponder)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(278, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(64, 33)
        Me.Panel5.TabIndex = 2
        '
        'BUT_AddTransponder
        '
        Me.BUT_AddTransponder.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.BUT_AddTransponder.Cursor = System.Windows.Forms.Cursors.Default
        Me.BUT_AddTransponder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BUT_AddTransponder.ForeColor = System.Drawing.Color.Black
        Me.BUT_AddTransponder.Location = New System.Drawing.Point(0, 0)
        Me.BUT_AddTransponder.Name = "BUT_AddTransponder"
        Me.BUT_AddTransponder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BUT_AddTransponder.Size = New System.Drawing.Size(33, 33)
        Me.BUT_AddTransponder.TabIndex = 4
        Me.BUT_AddTransponder.Text = "+"
        Me.BUT_AddTransponder.UseVisualStyleBackColor = False
        '
        'BUT_Back
        '
        Me.BUT_Back.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.BUT_Back.Cursor = System.Windows.Forms.Cursors.Default
        Me.BUT_Back.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BUT_Back.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BUT_Back.ForeColor = System.Drawing.Color.Black
        Me.BUT_Back.Location = New System.Drawing.Point(31, 0)
        Me.BUT_Back.Name = "BUT_Back"
        Me.BUT_Back.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BUT_Back.Size = New System.Drawing.Size(100, 33)
        Me.BUT_Back.TabIndex = 1
        Me.BUT_Back.Text = "back"
        Me.BUT_Back.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(0, 1)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(342, 6)
        Me.Panel17.TabIndex = 11
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(342, 1)
        Me.Panel14.TabIndex = 8
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 48)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(342, 6)
        Me.Panel6.TabIndex = 24
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 396)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(342, 6)
        Me.Panel7.TabIndex = 25
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(0, 54)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(31, 342)
        Me.Panel8.TabIndex = 26
        '
        'Panel9
        '
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel9.Location = New System.Drawing.Point(311, 54)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(31, 342)
        Me.Panel9.TabIndex = 27
        '
        'transpondersF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BUT_Back
        Me.ClientSize = New System.Drawing.Size(342, 453)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.PAN_Verlauf)
        Me.Controls.Add(Me.Panel3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 480)
        Me.Name = "transpondersF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contoso ELSmobile"
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.PAN_Verlauf.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents picTop As System.Windows.Forms.PictureBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents TXT_TrdCnt As System.Windows.Forms.TextBox
    Friend WithEvents lvTransponders As System.Windows.Forms.ListView
    Friend WithEvents imgSmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents cmsTransponder As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TIM_MenuAction As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PAN_Verlauf As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Public WithEvents BUT_AddTransponder As System.Windows.Forms.Button
    Public WithEvents BUT_Back As System.Windows.Forms.Button
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
End Class
