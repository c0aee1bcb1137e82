<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class statusF
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents LST_Messages As System.Windows.Forms.ListBox
	Public WithEvents BUT_Stop As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.LST_Messages = New System.Windows.Forms.ListBox
		Me.BUT_Stop = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'LST_Messages
		'
		Me.LST_Messages.Location = New System.Drawing.Point(8, 8)
		Me.LST_Messages.Name = "LST_Messages"
		Me.LST_Messages.Size = New System.Drawing.Size(284, 108)
		Me.LST_Messages.TabStop = False
		'
		'BUT_Stop
		'
		Me.BUT_Stop.Location = New System.Drawing.Point(104, 124)
		Me.BUT_Stop.Name = "BUT_Stop"
		Me.BUT_Stop.Size = New System.Drawing.Size(92, 28)
		'
		'statusF
		'
		Me.ClientSize = New System.Drawing.Size(300, 160)
		Me.Controls.Add(Me.LST_Messages)
		Me.Controls.Add(Me.BUT_Stop)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.ControlBox = False
		Me.Name = "statusF"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.TopMost = True
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
