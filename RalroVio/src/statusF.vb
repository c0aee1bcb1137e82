Friend Class statusF
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' The status window of device searches, authorisation and demo-data creation. It is shown
	''' without a dialog loop, so its Stop button stays usable while the callers poll
	''' StopRequested between their DoEvents calls, also over an open modal dialog.
	''' </summary>
	Private m_StopRequested As Boolean

	Public ReadOnly Property StopRequested() As Boolean
		Get
			Return m_StopRequested
		End Get
	End Property

	Public Sub StopRequestReset()
		m_StopRequested = False
	End Sub

	' Shows the window with an empty message list. The stop request is kept.
	Public Sub PowerOn()
		Me.Text = AppTitle
		BUT_Stop.Text = t(49) ' Stop
		LST_Messages.Items.Clear()
		Me.Show()
		Me.BringToFront()
		Me.Refresh()
	End Sub

	Public Sub PowerOff()
		Me.Hide()
	End Sub

	' Appends one line and paints at once, since callers block right after.
	Public Sub AddMsg(ByVal msg As String)
		LST_Messages.Items.Add(msg)
		LST_Messages.TopIndex = LST_Messages.Items.Count - 1
		Me.Refresh()
	End Sub

	Private Sub BUT_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BUT_Stop.Click
		m_StopRequested = True
	End Sub
End Class
