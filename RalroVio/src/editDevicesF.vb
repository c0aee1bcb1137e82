' Declares a Windows Forms dialog for editing one device: the designer-managed panels, group box
' and tooltip, plus private state for the device ID, save status, right-click position in the
' access list and the previous description. The constructor runs InitializeComponent, and Dispose
' releases the component container before the base form.
Imports System.ComponentModel
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class editDevicesF
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolTip1 is not WithEvents, so no Handles clause can attach to it; the WithEvents controls
    ''' below re-bind their Handles methods to whatever instance each field is given.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents FRA_PROT As System.Windows.Forms.GroupBox
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents PAN_Verlauf As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Panel32 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Boolean fields start as False, so FormLoaded, dataSaved and SavedInThisSession read False
    ''' until code sets them.
    ''' </summary>
    Private FormLoaded As Boolean
    ''' <summary>
    ''' As a Byte the stored ID ranges 0 to 255; assigning 256 or more raises an OverflowException.
    ''' </summary>
    Private ID2edit As Byte                         'um welches Gerät geht es hier. es wird nur die ID gespeichert!
    Private dataSaved As Boolean
    'für die RechtsKlick Liste Zutritt:
    Private accessListCurMousePosX As Integer
    Private accessListCurMousePosY As Integer
    Private listNum As Byte
    Private lastSelected As Integer

    Private descriptionOld As String

    'Verzögerung der Sps-Begrüßungen
    Private click_in_progress As Boolean

    Private ExtReaderShown As Boolean               'speichert ob Bild der Außenstellenliste sichtbar

    Private SavedInThisSession As Boolean
    Private FrmMousePtr As Integer                  'mousepointer der gerade angeklickt wurd

    ''' <summary>
    ''' Every field above holds Nothing or its default until assigned, so setup that uses a control
    ''' belongs after InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose (disposing True) and only if it
        ' exists; with disposing False managed objects are left alone, while MyBase.Dispose runs
        ' in either case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
