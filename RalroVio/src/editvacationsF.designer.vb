<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editvacationsF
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TXT_To = New System.Windows.Forms.Label
        Me.TXT_From = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BUT_Back = New System.Windows.Forms.Button
        Me.BUT_Set = New System.Windows.Forms.Button
        Me.BUT_Del = New System.Windows.Forms.Button
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXT_To
        '
        Me.TXT_To.BackColor = System.Drawing.Color.White
        Me.TXT_To.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_To.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_To.ForeColor = System.Drawing.Color.Black
        Me.TXT_To.Location = New System.Drawing.Point(83, 43)
        Me.TXT_To.Name = "TXT_To"
        Me.TXT_To.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_To.Size = New System.Drawing.Size(48, 17)
        Me.TXT_To.TabIndex = 3
        Me.TXT_To.Text = "To:"
        '
        'TXT_From
        '
        Me.TXT_From.BackColor = System.Drawing.Color.White
        Me.TXT_From.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_From.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_From.ForeColor = System.Drawing.Color.Black
        Me.TXT_From.Location = New System.Drawing.Point(83, 16)
        Me.TXT_From.Name = "TXT_From"
        Me.TXT_From.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_From.Size = New System.Drawing.Size(48, 17)
        Me.TXT_From.TabIndex = 2
        Me.TXT_From.Text = "From:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd.MM.yy"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(137, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 21)
        Me.DateTimePicker1.TabIndex = 4
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd.MM.yy"
        Me.DateTimePicker2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(137, 39)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 21)
        Me.DateTimePicker2.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel17)
        Me.Panel1.Controls.Add(Me.Panel14)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 72)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(374, 51)
        Me.Panel1.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BUT_Back)
        Me.Panel2.Controls.Add(Me.BUT_Set)
        Me.Panel2.Controls.Add(Me.BUT_Del)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(374, 33)
        Me.Panel2.TabIndex = 13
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
        'BUT_Set
        '
        Me.BUT_Set.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.BUT_Set.Cursor = System.Windows.Forms.Cursors.Default
        Me.BUT_Set.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BUT_Set.ForeColor = System.Drawing.Color.Black
        Me.BUT_Set.Location = New System.Drawing.Point(137, 0)
        Me.BUT_Set.Name = "BUT_Set"
        Me.BUT_Set.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BUT_Set.Size = New System.Drawing.Size(100, 33)
        Me.BUT_Set.TabIndex = 0
        Me.BUT_Set.Text = "Set"
        Me.BUT_Set.UseVisualStyleBackColor = False
        '
        'BUT_Del
        '
        Me.BUT_Del.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.BUT_Del.Cursor = System.Windows.Forms.Cursors.Default
        Me.BUT_Del.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BUT_Del.ForeColor = System.Drawing.Color.Black
        Me.BUT_Del.Location = New System.Drawing.Point(243, 0)
        Me.BUT_Del.Name = "BUT_Del"
        Me.BUT_Del.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BUT_Del.Size = New System.Drawing.Size(100, 33)
        Me.BUT_Del.TabIndex = 1
        Me.BUT_Del.Text = "Delete"
        Me.BUT_Del.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(0, 1)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(374, 6)
        Me.Panel17.TabIndex = 12
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(374, 1)
        Me.Panel14.TabIndex = 9
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TXT_From)
        Me.Panel3.Controls.Add(Me.TXT_To)
        Me.Panel3.Controls.Add(Me.DateTimePicker2)
        Me.Panel3.Controls.Add(Me.DateTimePicker1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(374, 72)
        Me.Panel3.TabIndex = 7
        '
        'editvacationsF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BUT_Back
        Me.ClientSize = New System.Drawing.Size(374, 123)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "editvacationsF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "vacations"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TXT_To As System.Windows.Forms.Label
    Public WithEvents TXT_From As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents BUT_Back As System.Windows.Forms.Button
    Public WithEvents BUT_Set As System.Windows.Forms.Button
    Public WithEvents BUT_Del As System.Windows.Forms.Button
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
