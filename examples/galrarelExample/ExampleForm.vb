' A short example of galrarel's ctrl_lv and ctrl_tv, which other programs may use:
' a list of doors that sorts by the clicked column (click again to turn the order round)
' and a tree whose nodes are sorted with NodeSorted. Selecting doors (Ctrl+click for more) puts the
' first three into the title, with SelectedItemsString.
Public Class ExampleForm
    Inherits Form

    Public Sub New()
        Text = "galrarel example: click a column header to sort"
        ClientSize = New Size(600, 260)

        Dim tv As New galrarel.ctrl_tv With {.Dock = DockStyle.Fill}
        Dim site = tv.Nodes.Add("Site")
        For Each room In {"Workshop", "Office", "Building 10", "Building 2"}
            site.Nodes.Add(room)
        Next
        site.Nodes(0).Nodes.Add("Gate")
        tv.NodeSorted(site) = True ' sorts the children of site, ignoring case
        tv.ExpandAll()

        Dim lv As New galrarel.ctrl_lv With {.Dock = DockStyle.Left, .Width = 360}
        lv.Columns.Add("Door", 140)
        lv.Columns.Add("No", 50)
        lv.Columns.Add("Timezone", 140)
        For Each row In {"Front door|12|Office hours", "Store|3|Always", "Server room|100|Nights", "Gate|7|Office hours"}
            lv.Items.Add(New ListViewItem(row.Split("|"c)))
        Next

        AddHandler lv.ClickX, Sub() Text = "Selected: " & lv.SelectedItemsString(3, ";")

        Controls.Add(tv) ' the filling control goes first, so it takes what the list leaves
        Controls.Add(lv)
    End Sub

    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New ExampleForm)
    End Sub
End Class
