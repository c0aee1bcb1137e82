' Orders TreeNode objects by their text, but only for direct children of SortNode. Any pair in
' which a node has another parent, or no parent, compares as equal. With Order left at its default
' None, every pair compares as equal, and unlike ListViewItemComparer the Order setter keeps None.
Option Strict Off
Option Explicit On
Imports System.Collections
Imports System.Windows.Forms
Class TreeViewNodeComparer
    Implements IComparer

    Private OrderOfSort As SortOrder = SortOrder.None
    Private node As TreeNode 'der aktuelle Ordnerknoten

    Public Sub New()

    End Sub

    ' Der Knoten, dessen Kinder sortiert werden
    Public Property SortNode() As TreeNode

        Get
            SortNode = node
        End Get
        Set(ByVal Value As TreeNode)

            node = Value

        End Set

    End Property


    ' Die Ortsrichtung der Sortierung
    Public Property Order() As SortOrder

        Get
            Order = OrderOfSort

        End Get
        Set(ByVal Value As SortOrder)

            OrderOfSort = Value
        End Set

    End Property


    '' Vergleichen zweier Items, Rueckgabe (-1,0,1)
    Public Function Compare(ByVal x1 As Object, ByVal x2 As Object) As Integer Implements System.Collections.IComparer.Compare
        On Error GoTo L1

        If OrderOfSort = SortOrder.None Then Return 0

        Dim node1 As TreeNode
        Dim node2 As TreeNode
        Dim compare1 As Integer
        Dim s1 As String
        Dim s2 As String

        node1 = CType(x1, TreeNode)
        node2 = CType(x2, TreeNode)
        s1 = node1.Text
        s2 = node2.Text
        ' Both nodes must be children of SortNode. A root node or a node under another parent
        ' makes the pair equal, so only siblings under SortNode get a real ordering.
        If node1.Parent Is Nothing Then Return 0
        If Not node1.Parent.Equals(node) Then Return 0

        If node2.Parent Is Nothing Then Return 0
        If Not node2.Parent.Equals(node) Then Return 0

        ' Text is compared ignoring case. If both texts are numeric and their values differ,
        ' numeric order wins, so ascending puts "2" before "10".
        compare1 = String.Compare(s1, s2, True)
        If compare1 <> 0 AndAlso IsNumeric(s1) AndAlso IsNumeric(s2) Then
            If CDbl(s1) <> CDbl(s2) Then compare1 = IIf(CDbl(s1) > CDbl(s2), 1, -1)
        End If
        If OrderOfSort = SortOrder.Ascending Then
            Compare = compare1
        Else
            ' Descending negates the ascending result.
            Compare = -compare1
        End If
        Exit Function
' A runtime error, for example x1 or x2 not being a TreeNode, ends here, and Compare returns 0 for
' that pair.
L1:
        compare1 = 0
        Resume L0
L0:
    End Function
End Class
