' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library), which
' can't be had under Mono. It holds only the members that ELSmobile and galrarel call.
Namespace Microsoft.VisualBasic.Compatibility.VB6

  ''' <summary>An item of a ListBox or ComboBox that carries VB6 ItemData.</summary>
  Public Class ListBoxItem
    Public ItemString As String
    Public ItemData As Integer

    Public Sub New(ByVal ItemString As String, ByVal ItemData As Integer)
      Me.ItemString = ItemString
      Me.ItemData = ItemData
    End Sub

    Public Overrides Function ToString() As String
      Return ItemString
    End Function
  End Class

  ''' <summary>A string that always holds exactly the given number of characters.</summary>
  Public Class FixedLengthString
    Private ReadOnly m_Length As Integer
    Private m_Value As String

    Public Sub New(ByVal length As Integer)
      m_Length = length
      m_Value = New String(" "c, length)
    End Sub

    Public Property Value() As String
      Get
        Return m_Value
      End Get
      Set(ByVal v As String)
        If v Is Nothing Then v = ""
        If v.Length >= m_Length Then m_Value = v.Substring(0, m_Length) Else m_Value = v.PadRight(m_Length)
      End Set
    End Property

    Public Overrides Function ToString() As String
      Return m_Value
    End Function
  End Class

  Public Module Support

    Private Function ItemsOf(ByVal ctl As Control) As IList
      If TypeOf ctl Is ListBox Then Return DirectCast(ctl, ListBox).Items
      If TypeOf ctl Is ComboBox Then Return DirectCast(ctl, ComboBox).Items
      Throw New ArgumentException("ListBox or ComboBox expected", "ctl")
    End Function

    ''' <summary>The display text of item index.</summary>
    Public Function GetItemString(ByVal ctl As Control, ByVal index As Integer) As String
      Dim items As IList = ItemsOf(ctl)
      If index < 0 OrElse index >= items.Count Then Return ""
      Return items(index).ToString()
    End Function

    ''' <summary>The ItemData of item index; 0 for no item or an item without data.</summary>
    Public Function GetItemData(ByVal ctl As Control, ByVal index As Integer) As Integer
      Dim items As IList = ItemsOf(ctl)
      If index < 0 OrElse index >= items.Count Then Return 0
      If TypeOf items(index) Is ListBoxItem Then Return DirectCast(items(index), ListBoxItem).ItemData
      Return 0
    End Function

    ''' <summary>Keeps data with item index: the item becomes a ListBoxItem with its text.</summary>
    Public Sub SetItemData(ByVal ctl As Control, ByVal index As Integer, ByVal data As Integer)
      Dim items As IList = ItemsOf(ctl)
      If index < 0 OrElse index >= items.Count Then Throw New ArgumentOutOfRangeException("index")
      If TypeOf items(index) Is ListBoxItem Then
        DirectCast(items(index), ListBoxItem).ItemData = data
      Else
        items(index) = New ListBoxItem(items(index).ToString(), data)
      End If
    End Sub

    ''' <summary>VB6 Format. A style of "@" characters right-aligns the text in that many places.</summary>
    Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
      Dim s As String = CStr(expression)
      If style <> "" AndAlso style.Trim("@"c) = "" Then Return s.PadLeft(style.Length)
      Return Strings.Format(expression, style)
    End Function
  End Module
End Namespace
