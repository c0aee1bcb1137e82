' The rules of galrarel's controls that the program's forms rest on (ctrl_txt, ctrl_cb, ctrl_lst),
' and the sorting that ctrl_lv and ctrl_tv offer to other callers.
' Controls run on one thread at a time: Windows Forms under Mono wants that.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class GalrarelTests

    ''' <summary>Reaches ctrl_txt's protected key and focus handlers.</summary>
    Private Class Txt
        Inherits galrarel.ctrl_txt
        ''' <summary>The keys as the box lets them through (after any change it makes).</summary>
        Function Type(ByVal keys As String) As String
            Type = ""
            For Each c As Char In keys
                Dim e As New KeyPressEventArgs(c)
                OnKeyPress(e)
                If Not e.Handled Then Type &= e.KeyChar
            Next
        End Function
        Sub LoseFocus()
            OnLostFocus(EventArgs.Empty)
        End Sub
    End Class

    Private Class Lv
        Inherits galrarel.ctrl_lv
        Sub ClickColumn(ByVal i As Integer)
            If Not IsHandleCreated Then CreateHandle() ' Mono sorts only a shown list
            OnColumnClick(New ColumnClickEventArgs(i))
        End Sub
        Sub Press(ByVal k As Keys)
            OnKeyDown(New KeyEventArgs(k))
        End Sub
        Function Col(ByVal i As Integer) As String
            Return String.Join(",", Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(i).Text))
        End Function
    End Class

    Private Shared Function Kids(ByVal n As TreeNodeCollection) As String
        Return String.Join(",", n.Cast(Of TreeNode).Select(Function(x) x.Text))
    End Function

    ''' <summary>A box with the given check and limits (MaxValue first: MinValue may not pass it).</summary>
    Private Shared Function Box(ByVal kc As galrarel.ctrl_txt.KeyCheckEnum, ByVal text As String, Optional ByVal min As Integer = 0, Optional ByVal max As Integer = 0) As Txt
        Box = New Txt With {.KeyCheck = kc, .MaxValue = max}
        Box.MinValue = min
        Box.Text = text
    End Function

    ''' <summary>A check's result: the reformatted text, or "ERR" shown in the error colour.</summary>
    Private Shared Function Checked(ByVal t As Txt, ByVal failed As Boolean) As String
        Assert.Equal(If(failed, t.ErrorForeColor, t.DefaultForeColor), t.ForeColor)
        Return If(failed, "ERR", t.Text)
    End Function

    ' KeyCheck: each mode lets only its own keys through, kcAlpha and kcHex upper-case letters,
    ' and Backspace passes in every mode.
    <Theory>
    <InlineData(galrarel.ctrl_txt.KeyCheckEnum.kcNone, "a!:", "a!:")>
    <InlineData(galrarel.ctrl_txt.KeyCheckEnum.kcInteger, "5a-:.", "5")>
    <InlineData(galrarel.ctrl_txt.KeyCheckEnum.kcHex, "9aFg:", "9AF")>
    <InlineData(galrarel.ctrl_txt.KeyCheckEnum.kcAlpha, "b1 (-./!,:", "B1 (-./")>
    <InlineData(galrarel.ctrl_txt.KeyCheckEnum.kcTime, "1:2.a", "1:2")>
    <InlineData(galrarel.ctrl_txt.KeyCheckEnum.kcDate, "1.2:a", "1.2")>
    <InlineData(galrarel.ctrl_txt.KeyCheckEnum.kcArray, "1,2-3 :a", "1,2-3")>
    Sub KeyCheck_FiltersKeys(ByVal kc As galrarel.ctrl_txt.KeyCheckEnum, ByVal typed As String, ByVal kept As String)
        Assert.Equal(kept & vbBack, Box(kc, "").Type(typed & vbBack))
    End Sub

    ' KeyPressX handlers see the key first: they may change it (the filter then judges the new key)
    ' or swallow it with 0.
    <Fact>
    Sub KeyPressX_RunsBeforeTheFilter()
        Dim t = Box(galrarel.ctrl_txt.KeyCheckEnum.kcInteger, "")
        AddHandler t.KeyPressX, Sub(ByRef k As Integer) k = If(k = AscW("o"), AscW("0"), If(k = AscW("1"), 0, k))
        Assert.Equal("02", t.Type("o1x2"))
    End Sub

    ' kcInteger with limits: leaving the box pulls the number into MinValue..MaxValue; text that
    ' is no number stays and shows the error colour.
    <Theory>
    <InlineData("3", "10")>
    <InlineData("300", "255")>
    <InlineData("42", "42")>
    <InlineData("", "ERR")>
    Sub Integer_ClampedOnLeaving(ByVal text As String, ByVal expected As String)
        Dim t = Box(galrarel.ctrl_txt.KeyCheckEnum.kcInteger, text, 10, 255)
        t.LoseFocus()
        Assert.Equal(expected, Checked(t, expected = "ERR"))
    End Sub

    ' HexError: upper-case hex, clamped to the limits (none when both are 0), padded to HexLength;
    ' empty text is the error.
    <Theory>
    <InlineData("1ff", 0, 0, 0, "1FF")>
    <InlineData("1FF", 16, 255, 0, "FF")>
    <InlineData("5", 16, 255, 0, "10")>
    <InlineData("a", 0, 0, 4, "000A")>
    <InlineData("", 0, 0, 0, "ERR")>
    Sub HexError_ReformatsAndClamps(ByVal text As String, ByVal min As Integer, ByVal max As Integer, ByVal len As Integer, ByVal expected As String)
        Dim t = Box(galrarel.ctrl_txt.KeyCheckEnum.kcHex, text, min, max)
        t.HexLength = len
        Assert.Equal(expected, Checked(t, t.HexError()))
    End Sub

    ' TimeError: h, h:m or h:m:s within 0-23/0-59 becomes hh:mm (seconds checked, not kept).
    <Theory>
    <InlineData("7", "07:00")>
    <InlineData("7:5:30", "07:05")>
    <InlineData("23:59", "23:59")>
    <InlineData("24", "ERR")>
    <InlineData("12:60", "ERR")>
    <InlineData("1:2:60", "ERR")>
    <InlineData("1:2:3:4", "ERR")>
    <InlineData("a", "ERR")>
    Sub TimeError_ChecksAndReformats(ByVal text As String, ByVal expected As String)
        Dim t = Box(galrarel.ctrl_txt.KeyCheckEnum.kcTime, text)
        Assert.Equal(expected, Checked(t, t.TimeError()))
    End Sub

    ' DateError: d[.m[.y]] becomes dd.mm.yyyy; missing parts come from today, a short year takes
    ' this century; days are checked per month, 29 February only in leap years.
    <Theory>
    <InlineData("29.2.2024", "29.02.2024")>
    <InlineData("29.2.2000", "29.02.2000")>
    <InlineData("29.2.2023", "ERR")>
    <InlineData("29.2.1900", "ERR")>
    <InlineData("30.4.2024", "30.04.2024")>
    <InlineData("31.4.2024", "ERR")>
    <InlineData("31.12.2024", "31.12.2024")>
    <InlineData("0.1.2024", "ERR")>
    <InlineData("1.13.2024", "ERR")>
    <InlineData("5.6.7", "05.06.CC07")>
    <InlineData("5.6", "05.06.YYYY")>
    <InlineData("1", "01.MM.YYYY")>
    <InlineData("x", "ERR")>
    Sub DateError_ChecksAndReformats(ByVal text As String, ByVal expected As String)
        Dim t = Box(galrarel.ctrl_txt.KeyCheckEnum.kcDate, text)
        expected = expected.Replace("MM", Today.ToString("MM")).Replace("YYYY", Today.ToString("yyyy")).Replace("CC", Today.ToString("yyyy").Substring(0, 2))
        Assert.Equal(expected, Checked(t, t.DateError()))
    End Sub

    ' ArrayError: a list of numbers and ranges, reversed ranges turned round, values clamped to
    ' the limits; a range needs both ends.
    <Theory>
    <InlineData("7, 4-2", 0, 0, "7, 2-4")>
    <InlineData("9-3,1", 0, 0, "3-9, 1")>
    <InlineData("0, 12-15", 1, 10, "1, 10-10")>
    <InlineData("-5", 0, 0, "ERR")>
    <InlineData("3-", 0, 0, "ERR")>
    <InlineData("1,a", 0, 0, "ERR")>
    <InlineData("", 0, 0, "")>
    Sub ArrayError_ChecksAndReformats(ByVal text As String, ByVal min As Integer, ByVal max As Integer, ByVal expected As String)
        Dim t = Box(galrarel.ctrl_txt.KeyCheckEnum.kcArray, text, min, max)
        Assert.Equal(expected, Checked(t, t.ArrayError()))
    End Sub

    ' ctrl_cb and ctrl_lst keep ItemData with its item, also on the selected item; the text stays;
    ' out of range reads "" and 0 and writes nothing.
    <Fact>
    Sub ItemData_KeptWithItsItem()
        For Each c As Object In New Control() {New galrarel.ctrl_cb, New galrarel.ctrl_lst}
            Assert.Equal(0, c.AddItem("a"))
            Assert.Equal(1, c.AddItem("b"))
            c.ListIndex = 1
            c.ItemData(1) = 42
            c.ItemData(0) = 7
            c.ItemData(5) = 1
            Assert.Equal({7, 42, 0}, {c.ItemData(0), c.ItemData(1), c.ItemData(5)})
            Assert.Equal({"a", "b", ""}, {c.List(0), c.List(1), c.List(-1)})
            Assert.Equal({1, 2}, {c.ListIndex, c.ListCount})
        Next
    End Sub

    ' ctrl_cb.AddItem with an index inserts there and returns it; the other items keep their data.
    <Fact>
    Sub Cb_AddItemAtIndex_Inserts()
        Dim c As New galrarel.ctrl_cb
        c.AddItem("a")
        c.ItemData(0) = 1
        Assert.Equal(0, c.AddItem("z", 0))
        Assert.Equal({"z", "a"}, {c(0), c(1)})
        Assert.Equal({0, 1}, {c.ItemData(0), c.ItemData(1)})
    End Sub

    ' ctrl_lv: a column click sorts by that column, ignoring case, numbers by value; clicking it
    ' again turns the order round; another column starts ascending; ColumnClickX can veto.
    <Fact>
    Sub Lv_ColumnClickSortsAndToggles()
        Dim lv As New Lv
        lv.Columns.Add("Name")
        lv.Columns.Add("No")
        For Each r In {"b|10", "A|9", "c|100"}
            lv.Items.Add(New ListViewItem(r.Split("|"c)))
        Next
        lv.ClickColumn(0)
        Assert.Equal("A,b,c", lv.Col(0))
        lv.ClickColumn(0)
        Assert.Equal("c,b,A", lv.Col(0))
        lv.ClickColumn(1)
        Assert.Equal("9,10,100", lv.Col(1))
        lv.ClickColumn(1)
        Assert.Equal("100,10,9", lv.Col(1))
        ' The same number written twice orders one way only.
        Dim x As New ListViewItem({"", "010"}), y As New ListViewItem({"", "10"})
        Assert.Equal(-lv.ListViewItemSorter.Compare(x, y), lv.ListViewItemSorter.Compare(y, x))
        AddHandler lv.ColumnClickX, Sub(ByRef ok As Boolean) ok = False
        lv.ClickColumn(0)
        Assert.Equal("100,10,9", lv.Col(1))
    End Sub

    ' ctrl_lv: the selected rows are counted and listed, at most as many as asked, copied with
    ' Ctrl+C (a missing subitem gives an empty cell), and UnSelectAll clears them.
    <Fact>
    Sub Lv_SelectionIsCountedListedCopiedAndCleared()
        Using f As New Form, lv As New Lv With {.MultiSelect = True}
            lv.Columns.Add("Door")
            lv.Columns.Add("No")
            For Each r In {"Front", "Store", "Gate", "Yard"}
                lv.Items.Add(r).Selected = r <> "Store"
            Next
            f.Controls.Add(lv)
            f.Show()
            Assert.Equal(3, lv.SelectCount)
            Assert.Equal("Front; Gate; ...", lv.SelectedItemsString(2, ";"))
            lv.Press(Keys.Control Or Keys.C)
            Assert.Equal("Front" & vbTab & vbCrLf & "Gate" & vbTab & vbCrLf & "Yard" & vbTab & vbCrLf, Clipboard.GetText)
            lv.UnSelectAll()
            Assert.Equal({0, 0}, {lv.SelectCount, lv.SelectedIndices.Count})
            lv.Items(1).Selected = True
            lv.Press(Keys.Control Or Keys.C)
            Assert.Equal("Store" & vbTab & vbCrLf, Clipboard.GetText)
        End Using
    End Sub

    ' ctrl_lv: a selected row dragged (with the real pointer, by xdotool) and dropped on a list
    ' that takes it moves there and leaves the source list. It runs on the one UI thread that the
    ' program's tests share, so no other thread reads the drag's X events.
    <Fact>
    Sub Lv_DraggedRowsMoveToTheTarget()
        UI.Run(Sub()
            Using f As New Form With {.StartPosition = FormStartPosition.Manual, .Location = Point.Empty, .ClientSize = New Size(400, 200)},
                  src As New Lv With {.AllowDrag = True, .AllowDrop = True, .Bounds = New Rectangle(0, 0, 190, 200)},
                  dst As New Lv With {.AllowDrop = True, .Bounds = New Rectangle(210, 0, 190, 200)}
                src.Columns.Add("Door", 150)
                For Each r In {"Front", "Store", "Gate"}
                    src.Items.Add(r, r, 0)
                Next
                AddHandler src.xStartDrag, Sub(ByRef ok As Boolean) ok = True
                AddHandler dst.DragDrop, Sub(o, e)
                                             For Each n In CType(e.Data.GetData(DataFormats.FileDrop), IEnumerable)
                                                 dst.Items.Add(CStr(n))
                                             Next
                                         End Sub
                f.Controls.AddRange({src, dst})
                f.Show()
                Application.DoEvents()
                Dim r0 = src.Items(0).Bounds, a = src.PointToScreen(New Point(r0.X + 20, r0.Y + r0.Height \ 2)), b = dst.PointToScreen(New Point(50, r0.Y + r0.Height \ 2))
                Using p = Process.Start("xdotool", String.Format("mousemove {0} {1} mousedown 1 sleep 0.3 mousemove {2} {1} sleep 0.3 mousemove {3} {4} sleep 0.3 mousemove {5} {4} sleep 0.3 mouseup 1", a.X, a.Y, a.X + 10, b.X, b.Y, b.X + 10))
                    Dim endAt = Now.AddSeconds(10)
                    Do Until p.HasExited AndAlso dst.Items.Count > 0 OrElse Now > endAt
                        Application.DoEvents()
                    Loop
                End Using
                Application.DoEvents()
                Assert.Equal({"Store,Gate", "Front"}, {src.Col(0), dst.Col(0)})
            End Using
        End Sub)
    End Sub

    ' ctrl_tv.NodeSorted sorts the children of that node only, in the given order, ignoring case,
    ' numbers by value.
    <Fact>
    Sub Tv_NodeSortedSortsThatNodesChildren()
        Dim tv As New galrarel.ctrl_tv
        Dim z = tv.Nodes.Add("z"), a = tv.Nodes.Add("a")
        For Each s In {"b", "10", "A", "9"}
            a.Nodes.Add(s)
            z.Nodes.Add(s)
        Next
        tv.NodeSorted(a) = True
        Assert.Equal({"9,10,A,b", "b,10,A,9", "z,a"}, {Kids(a.Nodes), Kids(z.Nodes), Kids(tv.Nodes)})
        tv.NodeSorted(a, SortOrder.Descending) = True
        Assert.Equal("b,A,10,9", Kids(a.Nodes))
        ' The same number written twice orders one way only.
        Dim x = a.Nodes.Add("010"), y = a.Nodes.Add("10")
        Assert.Equal(-tv.TreeViewNodeSorter.Compare(x, y), tv.TreeViewNodeSorter.Compare(y, x))
    End Sub
End Class
