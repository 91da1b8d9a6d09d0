''' <summary>
''' Checks algoSort.sort on a two-column ListView built by MakeList, reading the value column back
''' with Column. Each case sorts column 1; the first call on a list gives descending order, and a
''' second call on the same list reverses it.
''' </summary>
Public Class SortTests
    Private Function MakeList(ByVal ParamArray values As String()) As ListView
        Dim lv As New ListView
        lv.Columns.Add("Sr")
        lv.Columns.Add("Value")
        For i As Integer = 0 To values.Length - 1
            ' Row numbers fill column 0, so the value being sorted sits in subitem 1.
            lv.Items.Add(CStr(i + 1)).SubItems.Add(values(i))
        Next
        Return lv
    End Function

    Private Function Column(ByVal lv As ListView) As String
        Dim parts As New List(Of String)
        For Each it As ListViewItem In lv.Items
            parts.Add(it.SubItems(1).Text)
        Next
        Return String.Join(" ", parts)
    End Function

    <Fact>
    Public Sub NumbersSortByValueAndASecondClickReverses()
        Dim lv = MakeList("9", "10", "2")
        algoSort.sort(lv, 1)
        ' As text, "9" would rank above "10"; "10 9 2" shows that numeric strings compare by
        ' value.
        Assert.Equal("10 9 2", Column(lv))
        algoSort.sort(lv, 1)
        Assert.Equal("2 9 10", Column(lv))
    End Sub

    <Fact>
    Public Sub TextSortsAsText()
        Dim lv = MakeList("b", "c", "a")
        algoSort.sort(lv, 1)
        Assert.Equal("c b a", Column(lv))
        algoSort.sort(lv, 1)
        Assert.Equal("a b c", Column(lv))
        Dim mixed = MakeList("5", "x", "10")
        algoSort.sort(mixed, 1)
        ' When a letter is mixed with numbers, "x" comes first in descending order.
        Assert.Equal("x 10 5", Column(mixed))
    End Sub

    <Fact>
    Public Sub FewerThanTwoRowsAreLeftAlone()
        Dim lv = MakeList("5")
        algoSort.sort(lv, 1)
        Assert.Equal("5", Column(lv))
    End Sub

    <Fact>
    Public Sub ALeadingRunOfEqualValuesIsSkipped()
        Dim lv = MakeList("3", "3", "5", "1")
        algoSort.sort(lv, 1)
        ' The two leading 3s still end up in their sorted place between 5 and 1.
        Assert.Equal("5 3 3 1", Column(lv))
        Dim same = MakeList("4", "4", "4")
        algoSort.sort(same, 1)
        Assert.Equal("4 4 4", Column(same))
    End Sub
End Class
