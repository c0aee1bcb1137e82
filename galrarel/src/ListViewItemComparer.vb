' Orders ListViewItem objects by the text of one subitem column, as an IComparer for list sorting.
' SortColumn picks the column and Order the direction. Until Order has been set, Compare reports
' every pair as equal.
Option Strict Off
Option Explicit On
Imports System.Collections
Imports System.Windows.Forms
Class ListViewItemComparer
    Implements IComparer

    Private OrderOfSort As SortOrder = SortOrder.None
    Private col As Integer = 0

    Public Sub New()

    End Sub

    ' Die Spalte in der ListView , nach der sortiert werden sol
    Public Property SortColumn() As Integer

        Get
            SortColumn = col

        End Get
        Set(ByVal Value As Integer)

            col = Value

        End Set

    End Property


    ' Die Ortsrichtung der Sortierung
    Public Property Order() As SortOrder

        Get
            Order = OrderOfSort

        End Get
        Set(ByVal Value As SortOrder)

            ' None is turned into Ascending, so once Order has been set the comparer can no longer
            ' go back to treating all items as equal.
            If Value = SortOrder.None Then
                Value = SortOrder.Ascending
            End If
            OrderOfSort = Value

        End Set

    End Property


    '' Vergleichen zweier Items, Rueckgabe (-1,0,1)
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        On Error GoTo L1

        If OrderOfSort = SortOrder.None Then Return 0


        Dim listviewX As ListViewItem
        Dim listviewY As ListViewItem
        Dim compare1 As Integer

        listviewX = CType(x, ListViewItem)
        listviewY = CType(y, ListViewItem)
        Dim Xtext As String = listviewX.SubItems(col).Text
        Dim Ytext As String = listviewY.SubItems(col).Text

        ' The texts are first compared ignoring case. When both are numeric and their values
        ' differ, numeric order replaces the text result, so "9" sorts before "10" although "10" <
        ' "9" as text.
        compare1 = String.Compare(Xtext, Ytext, True)
        If compare1 <> 0 AndAlso IsNumeric(Xtext) AndAlso IsNumeric(Ytext) AndAlso CDbl(Xtext) <> CDbl(Ytext) Then
            compare1 = IIf(CDbl(Xtext) > CDbl(Ytext), 1, -1)
        End If
        If OrderOfSort = SortOrder.Ascending Then
            Compare = compare1
        Else
            ' Descending simply negates the ascending result.
            Compare = -compare1
        End If
        Exit Function
' Any runtime error, such as col being past an item's SubItems count, lands here, and Compare then
' returns its default 0, so that pair counts as equal.
L1:
        compare1 = 0
        Resume L0
L0:
    End Function
End Class
