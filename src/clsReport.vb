''' <summary>
''' Exports a ListView into a new Excel worksheet through COM automation, then makes Excel visible.
''' The constructor starts one Excel instance that each showReport call reuses. Each call adds a
''' fresh workbook and sheet and keeps them in the public fields. Rows are laid out top-down by a
''' running row counter: optional title, optional subtitle, column captions, one row per item, then
''' an optional footer. The title, subtitle and footer rows are remembered and merged across the
''' ListView's column count only after all the data is written.
''' </summary>
Public Class clsReport

    Public oExcel As Excel.Application
    Public oBook As Excel.Workbook
    Public oSheet As Excel.Worksheet
    Public oRange As Excel.Range


    Sub New()
        ' CreateObject binds late to the installed Excel, and the instance stays hidden until
        ' showReport sets Visible.
        oExcel = CreateObject("Excel.Application")
    End Sub

    Public Sub showReport(ByVal lv As ListView, Optional ByVal head As String = "", Optional ByVal sHead As String = "", Optional ByVal foot As String = "")

        Dim colCount As Integer = 0
        Dim head_row As Integer = 0
        Dim i, j As Integer
        Dim foot_row As Integer = 0
        Dim sHead_row As Integer = 0
        Dim lvi As ListViewItem

        oBook = oExcel.Workbooks.Add
        oSheet = oBook.Worksheets.Add


        colCount = lv.Columns.Count
        ' i is the next free sheet row, and each optional heading advances it by two, leaving one
        ' blank row. With title and subtitle both set, they sit in rows 1 and 3, the captions in
        ' row 5, and the data starts at row 6.
        i = 1

        'print head 
        If head <> "" Then
            head_row = i
            oSheet.Cells(i, 1) = head
            oSheet.Cells(i, 1).Font.Name = "Arial"
            oSheet.Cells(i, 1).Font.Bold = True
            oSheet.Cells(i, 1).Font.Size = 20
            oSheet.Cells(i, 1).HorizontalAlignment = Excel.XlVAlign.xlVAlignCenter
            i += 2
        End If

        If sHead <> "" Then
            sHead_row = i
            oSheet.Cells(i, 1) = sHead
            oSheet.Cells(i, 1).Font.Name = "Arial"
            oSheet.Cells(i, 1).Font.Bold = True
            oSheet.Cells(i, 1).Font.Size = 15
            i += 2
        End If

        For j = 1 To lv.Columns.Count
            oSheet.Cells(i, j) = lv.Columns(j - 1).Text.ToString
            ' Pixel width is scaled down by 7, so a 140-pixel column gets width 20, and Mod 256
            ' keeps the value below 256.
            oSheet.Cells(i, j).ColumnWidth = lv.Columns(j - 1).Width / 7 Mod 256
            oSheet.Cells(i, j).Font.Name = "Arial"
            oSheet.Cells(i, j).Font.Bold = True
            oSheet.Cells(i, j).Font.Size = 12
        Next

        i += 1

        For Each lvi In lv.Items
            ' Cells are written per subitem, so a row with fewer subitems than there are columns
            ' leaves the remaining cells empty.
            For j = 1 To lvi.SubItems.Count
                oSheet.Cells(i, j) = lvi.SubItems(j - 1).Text
                oSheet.Cells(i, j).Font.Name = "Arial"
                oSheet.Cells(i, j).Font.Size = 12
            Next
            i += 1
        Next

        'print foot
        If foot <> "" Then
            ' After the loop, i already points one row past the last data row, so adding two
            ' leaves two blank rows before the footer.
            i += 2
            foot_row = i
            oSheet.Cells(i, 1) = foot
            oSheet.Cells(i, 1).Font.Name = "Arial"
            oSheet.Cells(i, 1).Font.Bold = True
            oSheet.Cells(i, 1).Font.Italic = True
            oSheet.Cells(i, 1).Font.Size = 12
        End If

        'align heads and foot
        If head_row <> 0 Then
            ' A stored row of 0 means the block was not written, since real rows start at 1.
            oSheet.Cells(head_row, 1).Range(oSheet.Cells(head_row, 1), oSheet.Cells(head_row, colCount)).MergeCells = True
        End If

        If sHead_row <> 0 Then
            oSheet.Cells(sHead_row, 1).Merge(oSheet.Cells(sHead_row, colCount))
        End If

        If foot_row <> 0 Then
            oSheet.Cells(foot_row, 1).Range(oSheet.Cells(foot_row, 1), oSheet.Cells(foot_row, colCount)).MergeCells = True
        End If

        i += 1
        'show document
        oExcel.Visible = True
    End Sub


End Class
