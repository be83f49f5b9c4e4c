' Shows conversion rates for the selected base currency in a list view and can copy that table to
' a worksheet. On load it sets the currency label and names the two rate columns after the base
' currency's code, then fills the list from the shared converted_currency array. The copy handler
' reads the list view back rather than the array, so the sheet holds what is on screen.
Option Explicit On
Imports Microsoft.VisualBasic
Imports Excel = Microsoft.Office.Interop.Excel

Public Class ucOutput

    Private Sub ucOutput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblCurrency.ForeColor = ColorTranslator.FromOle(RGB(190, 27, 42))
        lblCurrency.Text = selected_currency
        ' The code is the three characters after the first "(": for "Euro (EUR)" InStr gives 6, so
        ' Mid$ starts at 7 and yields "EUR". Without a "(", InStr gives 0 and the first three
        ' characters are used.
        lvwConversion.Columns(2).Text = "Währung pro " + Mid$(selected_currency, InStr(selected_currency, "(") + 1, 3)
        lvwConversion.Columns(3).Text = Mid$(selected_currency, InStr(selected_currency, "(") + 1, 3) + " pro Währung"
        load_conversion_listview()
    End Sub

    Public Sub load_conversion_listview()
        Dim li As ListViewItem

        lvwConversion.Items.Clear()
        ' Each row's columns 0 to 3 become the item text and three subitems, and btnCopy_Click
        ' reads them back as SubItems 1 to 3.
        For i As Integer = 0 To UBound(converted_currency) - 1
            li = lvwConversion.Items.Add(converted_currency(i, 0))
            li.SubItems.Add(converted_currency(i, 1))
            li.SubItems.Add(converted_currency(i, 2))
            li.SubItems.Add(converted_currency(i, 3))
        Next
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' The current pane is closed before the conversion pane is shown.
        Call close_task_pane
        Call show_conversion_taskpane
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim li As ListViewItem
        Dim indx As Integer
        Dim ActWkSht As Excel.Worksheet = Nothing

        ' Both settings are turned back on when this handler ends, also when an Excel call fails.
        Globals.ThisAddIn.Application.ScreenUpdating = False
        Globals.ThisAddIn.Application.DisplayAlerts = False
        Try
            For Each wks As Excel.Worksheet In Globals.ThisAddIn.Application.Worksheets
                If wks.Name = "Currency Table" Then
                    ActWkSht = wks
                    Exit For
                End If
            Next

            If ActWkSht Is Nothing Then
                ActWkSht = Globals.ThisAddIn.Application.Worksheets.Add
                ActWkSht.Name = "Currency Table"
            Else
                ' Only data rows from row 4 down to the last filled cell in column A are cleared,
                ' so the sheet can be reused.
                ActWkSht.Range("A4:D" & ActWkSht.Cells(ActWkSht.Rows.Count, 1).End(Excel.XlDirection.xlUp).row).ClearContents
            End If

            ' The headings are written on every run, so a reused sheet names the current base.
            With ActWkSht.Range("A3")
                .Value = "Code"
                .Font.Bold = True
            End With
            With ActWkSht.Range("B3")
                .Value = "Name"
                .Font.Bold = True
            End With
            With ActWkSht.Range("C3")
                .Font.Bold = True
                .Value = lvwConversion.Columns(2).Text
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            End With
            With ActWkSht.Range("D3")
                .Font.Bold = True
                .Value = lvwConversion.Columns(3).Text
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            End With

            With ActWkSht.Range("A1")
                .Value = "Currency Table : " & lblCurrency.Text
                .Font.Bold = True
                .Font.Size = 14
            End With

            For Each li In lvwConversion.Items
                ' The next row is found below the last filled cell in column A. The heading in A3
                ' is there before the loop, so the first item goes to row 4, the next to row 5,
                ' and so on.
                indx = ActWkSht.Cells(ActWkSht.Rows.Count, 1).End(Excel.XlDirection.xlUp).row + 1
                ActWkSht.Range("A" & indx).Value = li.Text
                ActWkSht.Range("B" & indx).Value = li.SubItems(1).Text
                With ActWkSht.Range("C" & indx)
                    .Value = li.SubItems(2).Text
                    ' Both rate columns show five decimals with thousands separators.
                    .NumberFormat = "#,##0.00000"
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End With
                With ActWkSht.Range("D" & indx)
                    .Value = li.SubItems(3).Text
                    .NumberFormat = "#,##0.00000"
                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End With
            Next
            ' Column widths are fitted only after all rows are written, so they allow for the
            ' longest value.
            ActWkSht.Range("B3").EntireColumn.AutoFit
            ActWkSht.Range("C3").EntireColumn.AutoFit
            ActWkSht.Range("D3").EntireColumn.AutoFit
            ActWkSht = Nothing
        Finally
            Globals.ThisAddIn.Application.DisplayAlerts = True
            Globals.ThisAddIn.Application.ScreenUpdating = True
        End Try
    End Sub
End Class
