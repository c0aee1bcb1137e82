<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class splashF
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
	Public WithEvents LAB_Title As System.Windows.Forms.Label
	Public WithEvents LAB_Loading As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.LAB_Title = New System.Windows.Forms.Label
		Me.LAB_Loading = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'LAB_Title
		'
		Me.LAB_Title.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
		Me.LAB_Title.Location = New System.Drawing.Point(8, 12)
		Me.LAB_Title.Name = "LAB_Title"
		Me.LAB_Title.Size = New System.Drawing.Size(404, 48)
		Me.LAB_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LAB_Loading
		'
		Me.LAB_Loading.Font = New System.Drawing.Font("Arial", 9.0!)
		Me.LAB_Loading.Location = New System.Drawing.Point(8, 224)
		Me.LAB_Loading.Name = "LAB_Loading"
		Me.LAB_Loading.Size = New System.Drawing.Size(404, 24)
		Me.LAB_Loading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'splashF
		'
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(420, 260)
		Me.Controls.Add(Me.LAB_Title)
		Me.Controls.Add(Me.LAB_Loading)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.ControlBox = False
		Me.Name = "splashF"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
