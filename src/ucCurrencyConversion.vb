' Lets the user pick a base currency in a combo box and tick target currencies in a list, then
' imports a web table of the previous day's rates into a temporary worksheet and copies the ticked
' rows into converted_currency. Both controls are filled from the shared currency_data array,
' whose row order ties the combo box index to an array row. Ticking items or changing the base
' re-checks has_selection to enable OK. OK runs generate, which loads the sheet, calls filter_data
' to copy rows, and deletes the sheet before the task panes switch.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class ucCurrencyConversion

    ''' <summary>
    ''' The combo box is filled first because the list filter compares against its text; on load
    ''' that text is empty, so no row is left out of the list.
    ''' </summary>
    Private Sub ucCurrencyConversion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        load_currency_combobox()
        load_currency_listview()

    End Sub


    '------------------------------------------------------------
    'load combobox
    '------------------------------------------------------------
    Sub load_currency_combobox()

        Dim a As Integer

        cboCurrency.Items.Clear()

        ' Items are added in array order, so the combo box SelectedIndex equals the currency_data
        ' row; generate relies on this to read the base code.
        For a = 0 To UBound(currency_data) - 1
            cboCurrency.Items.Add(currency_data(a, 1) & " (" & currency_data(a, 0) & ")")
        Next a

    End Sub

    '------------------------------------------------------------
    'load list
    '------------------------------------------------------------
    Sub load_currency_listview()

        Dim a As Integer

        lvwCurrency.Items.Clear()

        For a = 0 To UBound(currency_data) - 1
            ' The test string is built exactly like a combo box entry, so the chosen base currency
            ' is left out of the target list; every other row becomes an item showing column 0
            ' with column 1 as its subitem, which filter_data later searches for.
            If cboCurrency.Text = currency_data(a, 1) & Space(1) & "(" & currency_data(a, 0) & ")" Then
                'do nothing
            Else

                With lvwCurrency.Items.Add(currency_data(a, 0))
                    .SubItems.Add(currency_data(a, 1))
                End With

            End If
        Next a

    End Sub
#Region "cancel"
    ''' <summary>
    ''' Closes the pane without generating anything.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        close_task_pane()

    End Sub
#End Region

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' With alerts off, Excel does not ask for confirmation when generate deletes its temporary
        ' sheet.
        With Globals.ThisAddIn.Application
            .ScreenUpdating = False
            .DisplayAlerts = False
        End With

        Try
            selected_currency = ""
            selected_currency = cboCurrency.Text

            ' generate runs first so converted_currency is filled before this pane closes and the
            ' output pane appears.
            generate()

            close_task_pane()
            show_output_taskpane()
        Finally
            ' Turned back on also when an Excel call fails.
            With Globals.ThisAddIn.Application
                .DisplayAlerts = True
                .ScreenUpdating = True
            End With
        End Try

    End Sub

#Region "common currency combobox change"

    Private Sub cboCurrency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedIndexChanged

        ' Rebuilding the list clears every tick, so it comes before the check.
        load_currency_listview()

        If has_selection() = True Then
            If btnOk.Enabled = False Then
                btnOk.Enabled = True
            End If
        Else
            btnOk.Enabled = False
        End If

    End Sub
#End Region

    Private Sub chkSelection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelection.CheckedChanged
        Dim item As ListViewItem
        Globals.ThisAddIn.Application.ScreenUpdating = False
        If chkSelection.Checked = True Then
            chkSelection.Text = "Deselektieren"
            ' Each changed tick raises ItemChecked, which re-evaluates the OK button; items
            ' already in the wanted state are skipped.
            For Each item In lvwCurrency.Items
                If item.Checked = False Then
                    item.Checked = True
                End If
            Next
        Else
            chkSelection.Text = "Alle selektieren"
            For Each item In lvwCurrency.Items
                If item.Checked = True Then
                    item.Checked = False
                End If
            Next
        End If
        Globals.ThisAddIn.Application.ScreenUpdating = True
    End Sub

#Region "Manage Sheet Data"

    '------------------------------------------------------------
    'generate
    '------------------------------------------------------------
    Sub generate()

        Globals.ThisAddIn.Application.ScreenUpdating = False

        Dim new_sheet As Excel.Worksheet
        Dim download_link As String
        Dim query_table As Excel.QueryTable

        new_sheet = Globals.ThisAddIn.Application.Worksheets.Add

        With new_sheet
            .Name = "Foreign Exchange Rate"
        End With

        ' The URL carries the base currency code from column 0 of the row matching the combo box
        ' index, and the day before today as yyyy-MM-dd.
        download_link = "http://www.xe.com/currencytables/?from=" & currency_data(cboCurrency.SelectedIndex, 0) & "&date=" & Format(Date.Today.AddDays(-1), "yyyy-MM-dd") & "#"

        query_table = new_sheet.QueryTables.Add("URL;" & download_link _
                                                  , new_sheet.Range("$A$1") _
                                                  )

        With query_table
            .Name = "FOREX"
            .FieldNames = True
            .RowNumbers = False
            .FillAdjacentFormulas = False
            .PreserveFormatting = True
            .RefreshOnFileOpen = False
            .BackgroundQuery = True
            .RefreshStyle = Excel.XlCellInsertionMode.xlInsertDeleteCells
            .SavePassword = False
            .SaveData = True
            .AdjustColumnWidth = True
            .RefreshPeriod = 0
            ' Only the HTML table with this id is imported.
            .WebTables = """historicalRateTbl"""
            .WebPreFormattedTextToColumns = True
            .WebConsecutiveDelimitersAsOne = True
            .WebSingleBlockTextImport = False
            .WebDisableDateRecognition = False
            .WebDisableRedirections = False
            ' Refreshing synchronously makes the rows exist on the sheet before filter_data reads
            ' them.
            .Refresh(BackgroundQuery:=False)
        End With

        filter_data(new_sheet)

        ' The sheet is only a scratch area; the results survive in converted_currency.
        new_sheet.Delete()

        Globals.ThisAddIn.Application.ScreenUpdating = True

    End Sub

    '------------------------------------------------------------
    'filter data
    '------------------------------------------------------------
    Sub filter_data(ByVal sh As Excel.Worksheet)
        Dim item As ListViewItem
        Dim i As Integer
        Dim FoundCell As Excel.Range

        ' The upper bound is the checked count, so for 3 checked items rows 0 to 3 exist; rows
        ' stay empty for any checked currency that is not found.
        ReDim converted_currency(count_selected_currency, 4)

        i = 0

        For Each item In lvwCurrency.Items
            If item.Checked Then

                ' Searches column B from row 2 down to the last filled cell in that column,
                ' ignoring case, for the item's subitem text.
                FoundCell = sh.Range("B2:B" & sh.Cells(sh.Rows.Count, 2).End(Excel.XlDirection.xlUp).row).Find(item.SubItems.Item(1).Text, SearchDirection:=Excel.XlSearchDirection.xlNext, MatchCase:=False)

                If Not FoundCell Is Nothing Then
                    converted_currency(i, 0) = sh.Cells(FoundCell.Row, 1).Value
                    converted_currency(i, 1) = sh.Cells(FoundCell.Row, 2).Value
                    ' Columns C and D get five decimals and the current culture's group
                    ' separators, e.g. 1234.5 becomes 1,234.50000.
                    converted_currency(i, 2) = CDbl(sh.Cells(FoundCell.Row, 3).Value).ToString("#,##0.00000")
                    converted_currency(i, 3) = CDbl(sh.Cells(FoundCell.Row, 4).Value).ToString("#,##0.00000")
                    ' i advances only on a match, so found currencies fill consecutive rows from
                    ' 0.
                    i = i + 1
                End If

            End If
        Next

    End Sub
#End Region

    '------------------------------------------------------------
    'count selected currency
    '------------------------------------------------------------
    Function count_selected_currency() As Integer

        Dim item As ListViewItem
        Dim selected_item As Integer

        ' Counts ticked items; filter_data sizes its array with this and has_selection tests it
        ' against zero.
        For Each item In lvwCurrency.Items
            If item.Checked = True Then
                selected_item = selected_item + 1
            End If
        Next

        count_selected_currency = selected_item

    End Function

    '------------------------------------------------------------
    'check selection
    '------------------------------------------------------------
    Function has_selection() As Boolean

        ' And evaluates both sides, so the count runs even when the combo box is empty; OK needs a
        ' base currency and at least one tick.
        If cboCurrency.Text <> "" And count_selected_currency() > 0 Then
            has_selection = True
        Else
            has_selection = False
        End If

    End Function

    ''' <summary>
    ''' Fires on every tick change, including those made by chkSelection, and applies the same rule
    ''' as the combo box handler.
    ''' </summary>
    Private Sub lvwCurrency_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvwCurrency.ItemChecked

        If has_selection() = True Then
            If btnOk.Enabled = False Then
                btnOk.Enabled = True
            End If
        Else
            btnOk.Enabled = False
        End If

    End Sub


End Class
