<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class timezonesDialogF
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
        Me.BUT_Set = New System.Windows.Forms.Button
        Me.CMB_SelectTimezone = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'BUT_Set
        '
        Me.BUT_Set.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.BUT_Set.Cursor = System.Windows.Forms.Cursors.Default
        Me.BUT_Set.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BUT_Set.ForeColor = System.Drawing.Color.Black
        Me.BUT_Set.Location = New System.Drawing.Point(16, 32)
        Me.BUT_Set.Name = "BUT_Set"
        Me.BUT_Set.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BUT_Set.Size = New System.Drawing.Size(97, 25)
        Me.BUT_Set.TabIndex = 1
        Me.BUT_Set.Text = "Set"
        Me.BUT_Set.UseVisualStyleBackColor = False
        '
        'CMB_SelectTimezone
        '
        Me.CMB_SelectTimezone.BackColor = System.Drawing.SystemColors.Window
        Me.CMB_SelectTimezone.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMB_SelectTimezone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_SelectTimezone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMB_SelectTimezone.ForeColor = System.Drawing.Color.Black
        Me.CMB_SelectTimezone.Location = New System.Drawing.Point(16, 8)
        Me.CMB_SelectTimezone.Name = "CMB_SelectTimezone"
        Me.CMB_SelectTimezone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMB_SelectTimezone.Size = New System.Drawing.Size(97, 21)
        Me.CMB_SelectTimezone.TabIndex = 0
        '
        'timezonesDialogF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(129, 72)
        Me.Controls.Add(Me.BUT_Set)
        Me.Controls.Add(Me.CMB_SelectTimezone)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "timezonesDialogF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents BUT_Set As System.Windows.Forms.Button
    Public WithEvents CMB_SelectTimezone As System.Windows.Forms.ComboBox
End Class
