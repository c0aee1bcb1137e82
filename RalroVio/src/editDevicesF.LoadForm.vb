' Fills the device-editing form's captions and drop-down lists when the form loads. Every caption
' comes from t with a fixed index, and each combo box is cleared and refilled with ListBoxItem
' entries that pair display text with an item data value. A FormLoaded flag keeps LoadForm from
' repeating its work until Disposed clears it.
Partial Friend Class editDevicesF
    Inherits System.Windows.Forms.Form

    Public Sub LoadForm()

        Dim i As Integer

        ' The flag is set before any other work, so a reentrant call during DoEvents also exits
        ' here.
        If FormLoaded Then Exit Sub
        FormLoaded = True
        DoEvents()

        ' Starts the form at its minimum size rather than its designer size.
        Me.Size = Me.MinimumSize

        btnBack.Text = t(18)
        BUT_Save.Text = t(176)
        BUT_ExtReader.Text = t(483)

        LAB_Access.Text = t(178)
        LAB_NoAccess.Text = t(179)

        LAB_SerialNumber.Text = t(54)
        LAB_DevType.Text = t(33)
        LAB_Description.Text = t(53)
        LAB_SpsConfig.Text = t(175)
        LAB_TimeParameter1.Text = t(171)
        LAB_TimeParameter2.Text = t(172)
        LAB_TimeParameter3.Text = t(173)
        LAB_TimeParameter4.Text = t(174)

        LAB_Timezone.Text = t(7)
        LAB_Sec1.Text = t(170)
        LAB_Sec2.Text = t(170)
        LAB_Sec3.Text = t(170)
        LAB_Sec4.Text = t(170)

        MI_AccessList_ChangeTimezone.Text = t(149)
        MI_AccessList_DeselectAll.Text = t(147)
        MI_AccessList_SelectAll.Text = t(146)
        MI_AccessList_ShowDetails.Text = t(148)
        MI_NoAccessList_DeselectAll.Text = t(147)
        MI_NoAccessList_SelectAll.Text = t(146)
        LAB_SpecialFunction.Text = t(154)
        LAB_CouplingTime.Text = t(500)
        LAB_FreeOpenTZ.Text = t(501)
        ' Both override labels share t(570) and differ only in the <A> or <B> suffix.
        LAB_OverrideTZ1.Text = t(570) + " <A>"
        LAB_OverrideTZ2.Text = t(570) + " <B>"

        descriptionOld = "dksgfujsgfjsgsdjkf"

        ' Clearing first keeps items from doubling if LoadForm runs again after the flag is reset.
        CMB_CouplingTime.Items.Clear()
        For i = 1 To 30
            ' The item shows the number plus the unit text t(170), the same text used by the Sec
            ' labels.
            CMB_CouplingTime.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(i & " " & t(170), i))
        Next
        CMB_FreeOpenTZ.Items.Clear()
        ' This list gives 32 values (0 to 31), the override lists give 33 (0 to 32) and the office
        ' list gives 32 (1 to 32).
        For i = 0 To 31
            CMB_FreeOpenTZ.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(CStr(i), i))
        Next
        CMB_OverrideTZ1.Items.Clear()

        For i = 0 To 32
            CMB_OverrideTZ1.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(CStr(i), i))
        Next
        CMB_OverrideTZ2.Items.Clear()

        For i = 0 To 32
            CMB_OverrideTZ2.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(CStr(i), i))
        Next
        CHK_BattSaveMode.Text = t(566)

        LAB_DepassivNo.Text = t(590)
        CMB_DepassivNo.Items.Clear()
        ' "-" carries data 255, while the numbered entries carry zero-based data, so "#1" carries
        ' 0 and "#4" carries 3.
        CMB_DepassivNo.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("-", 255))
        For i = 1 To 4
            CMB_DepassivNo.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("#" + CStr(i), i - 1))
        Next


        LAB_OfficeTZ.Text = t(595)
        CMB_OfficeTZ.Items.Clear()
        For i = 1 To 32
            CMB_OfficeTZ.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(CStr(i), i))
        Next
    End Sub

    Private Sub editDevices_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

    Private Sub editDevicesF_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Resetting the flag lets a later load repopulate the form.
        FormLoaded = False
    End Sub
End Class
