''' <summary>
''' Sorts the rows of a ListView in place by one column, switching between ascending and descending
''' order on each call. sort picks a numeric or text comparer from the first row. sortData then
''' inspects the current order of the leading rows to choose the direction. Both comparers answer
''' whether a ranks above b, and the two selection sorts use that single question, the descending
''' one by negating it.
''' </summary>
Public Class clsalogorithm
    ''' <summary>
    ''' Implementations return True only when a ranks strictly above b, so equal values give False.
    ''' </summary>
    Delegate Function compare(ByVal a As Object, ByVal b As Object) As Boolean

    Sub New()

    End Sub

    Public Sub sort(ByVal lv As ListView, ByVal col As Integer)
        ' With fewer than two rows there is nothing to order, and sortData relies on this because
        ' it reads the second row unconditionally.
        If lv.Items.Count < 2 Then

        Else ' check numeric or string
            ' The type is chosen from the first row only; compareNumeric compares a pair as text
            ' where either value is not a number.
            If IsNumeric(lv.Items(0).SubItems(col).Text) Then
                sortData(AddressOf compareNumeric, lv, col)
            Else
                sortData(AddressOf compareString, lv, col)
            End If
        End If
    End Sub

    Public Sub sortData(ByVal comp As compare, ByVal lv As ListView, ByVal col As Integer)
        Dim i As Integer = 0
        ' If the first value ranks above the second, the column looks descending, so it is sorted
        ' ascending. If it ranks below, the Else branch sorts descending instead.
        If comp(lv.Items(0).SubItems(col).Text, lv.Items(1).SubItems(col).Text) Then
            sortAscending(comp, lv, col)

        ElseIf lv.Items(0).SubItems(col).Text = lv.Items(1).SubItems(col).Text Then ' move on untill  not equal

            ' Skips a leading run of equal values to find the first adjacent pair that differs. If
            ' every value is equal, i reaches Count - 2 and the list is left unchanged.
            Do While i < lv.Items.Count - 2 AndAlso lv.Items(i + 1).SubItems(col).Text = lv.Items(i + 2).SubItems(col).Text
                i += 1
            Loop
            If i < lv.Items.Count - 2 Then
                If comp(lv.Items(i + 1).SubItems(col).Text, lv.Items(i + 2).SubItems(col).Text) Then
                    sortAscending(comp, lv, col)
                Else
                    sortDescending(comp, lv, col)
                End If
            End If
        Else
            sortDescending(comp, lv, col)

        End If
    End Sub

    Public Function compareNumeric(ByVal a As Object, ByVal b As Object) As Boolean
        ' Falls back to text ordering for this pair, so "abc" against 5 is compared as strings.
        If Not (IsNumeric(a) AndAlso IsNumeric(b)) Then Return compareString(a, b)
        If CDbl(a) > CDbl(b) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function compareString(ByVal a As Object, ByVal b As Object) As Boolean
        ' Text comparison works character by character, so "10" ranks below "9".
        If CStr(a) > CStr(b) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Sub sortAscending(ByVal comp As compare, ByVal lv As ListView, ByVal col As Integer)
        Dim i, j, min_i As Integer
        Dim it As ListViewItem
        For i = 0 To lv.Items.Count - 2
            min_i = i
            For j = i + 1 To lv.Items.Count - 1
                ' Selection sort: j becomes the new minimum whenever the current minimum ranks
                ' above it. Because the test is strict, the first of several equal values is kept.
                ' For values 3, 1, 2, the first pass picks 1 and moves it to index 0.
                If comp(lv.Items(min_i).SubItems(col).Text, lv.Items(j).SubItems(col).Text) Then
                    min_i = j
                End If
            Next
            it = lv.Items(min_i)
            ' Remove followed by Insert moves the chosen item to position i, shifting the items in
            ' between down by one.
            lv.Items.Remove(it)
            lv.Items.Insert(i, it)
        Next
    End Sub

    Public Sub sortDescending(ByVal comp As compare, ByVal lv As ListView, ByVal col As Integer)
        Dim i, j, min_i As Integer
        Dim it As ListViewItem
        For i = 0 To lv.Items.Count - 2
            min_i = i
            For j = i + 1 To lv.Items.Count - 1
                ' Negating the comparison makes min_i track the largest value, and on ties it
                ' moves to the later item.
                If Not comp(lv.Items(min_i).SubItems(col).Text, lv.Items(j).SubItems(col).Text) Then
                    min_i = j
                End If
            Next
            it = lv.Items(min_i)
            lv.Items.Remove(it)
            lv.Items.Insert(i, it)
        Next
    End Sub

End Class
