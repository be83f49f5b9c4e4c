' The add-in's jobs, run through the stand-in Excel host as Excel loads the add-in, with the
' stand-in rates site as the web proxy (the test command starts it and sets http_proxy).
Public Class AddInTests
    Implements IDisposable

    ' Units per EUR in rates.csv of the currencies that the tests convert to.
    Private Const USD As Double = 1.0842, GBP As Double = 0.8551
    ''' <summary>
    ''' Expected rates use the current culture with five decimals; with "." as decimal point, USD
    ''' 1.0842 gives "1.08420" and 1 / 1.0842 = 0.922339… gives "0.92234".
    ''' </summary>
    Private Const RateFormat As String = "#,##0.00000"
    ''' <summary>
    ''' Each line of rates.csv as code, name and units per EUR, in file order, which the converter's
    ''' lists are checked against.
    ''' </summary>
    Private ReadOnly currencies As String()() = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rates.csv")).Select(Function(line) line.Split(","c)).ToArray()

    Private Shared Function StartExcel() As ExcelHost
        ' The host loads the add-in's own assembly, which runs ThisAddIn's Startup and builds the
        ' ribbon buttons.
        Dim host = ExcelHost.LoadAddIn(GetType(ThisAddIn).Assembly.Location)
        host.Show()
        Return host
    End Function

    Private Shared Function OpenConverter(host As ExcelHost) As ucCurrencyConversion
        ' The first ribbon button is the one the start test finds labelled Währungskurse; its
        ' click leaves the converter in task_pane.
        CType(host.RibbonBar.Controls(0), Button).PerformClick()
        Return CType(task_pane.Control, ucCurrencyConversion)
    End Function

    Private Shared Function Convert(converter As ucCurrencyConversion, base As String, ParamArray targets As String()) As ucOutput
        ' The base is chosen before ticking, since choosing it rebuilds the target list and drops
        ' earlier ticks.
        converter.cboCurrency.SelectedItem = base
        For Each item As ListViewItem In converter.lvwCurrency.Items
            ' Every item is set, unticking the rest, so the order of the codes passed does not
            ' count.
            item.Checked = targets.Contains(item.Text)
        Next
        converter.btnOk.PerformClick()
        Return CType(task_pane.Control, ucOutput)
    End Function

    Private Shared Function Rates(code As String, name As String, units As Double) As String()
        ' One expected output row: code, name, units per base, base per unit; GBP against EUR
        ' gives 0.85510, and 1 / 0.8551 = 1.169454… gives 1.16945.
        Return {code, name, units.ToString(RateFormat), (1 / units).ToString(RateFormat)}
    End Function

    Private Shared Function SheetRow(sheet As Microsoft.Office.Interop.Excel.Worksheet, row As Integer) As Object()
        ' Reads columns A to D of one row by address; an empty cell reads as Nothing.
        Return {"A", "B", "C", "D"}.Select(Function(column) sheet.Range(column & row).Value).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms is copied to an array first, since closing a form removes it from the
        ' collection being walked; this runs after each test.
        For Each form In Application.OpenForms.Cast(Of Form)().ToArray()
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub Start_SetsGlobalsShowsTheRibbonButtonAndFadesInTheSplash()
        Dim host = StartExcel()
        Assert.Same(host.Excel, Globals.ThisAddIn.Application)
        Assert.Equal("Währungskurse", host.RibbonBar.Controls(0).Text)

        Dim splash = Application.OpenForms.OfType(Of frmSplash)().Single()
        ' The splash's timer only ticks while DoEvents pumps messages; the deadline ends the wait
        ' after ten seconds.
        Dim deadline = Now.AddSeconds(10)
        While splash.Timer1.Enabled AndAlso Now < deadline
            Application.DoEvents()
        End While
        Assert.False(splash.Timer1.Enabled)
        Assert.Equal(1.0, splash.Opacity)

        splash.btnClose.PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of frmSplash)())
    End Sub

    <Fact>
    Public Sub RibbonButton_ShowsEveryCurrencyOfTheSiteInTheConverter()
        Dim converter = OpenConverter(StartExcel())

        ' Combo entries read "Name (CODE)" and list items show the code with the name as first
        ' sub-item, both in rates.csv order.
        Assert.Equal(currencies.Select(Function(currency) currency(1) & " (" & currency(0) & ")"), converter.cboCurrency.Items.Cast(Of String)())
        Assert.Equal(currencies.Select(Function(currency) currency(0) & currency(1)),
                     converter.lvwCurrency.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text & item.SubItems(1).Text))
    End Sub

    <Fact>
    Public Sub ChoosingTheBase_LeavesItOutOfTheTargetsAndOkNeedsATickedTarget()
        Dim converter = OpenConverter(StartExcel())
        converter.lvwCurrency.Items(1).Checked = True

        ' Choosing the base rebuilds the list, so the tick made before is gone and OK stays off.
        converter.cboCurrency.SelectedItem = "Euro (EUR)"
        Dim targets = converter.lvwCurrency.Items.Cast(Of ListViewItem)()
        ' The list holds every currency but the base, one fewer than rates.csv.
        Assert.Equal(currencies.Length - 1, targets.Count())
        Assert.DoesNotContain("EUR", targets.Select(Function(item) item.Text))
        Assert.False(converter.btnOk.Enabled)

        targets.First().Checked = True
        ' OK follows the ticks: one ticked target turns it on, unticking it turns it off again.
        Assert.True(converter.btnOk.Enabled)
        targets.First().Checked = False
        Assert.False(converter.btnOk.Enabled)
    End Sub

    <Fact>
    Public Sub SelectAll_TicksEveryTargetAndASecondClickClearsThem()
        Dim converter = OpenConverter(StartExcel())
        converter.cboCurrency.SelectedItem = "Euro (EUR)"

        converter.chkSelection.Checked = True
        Assert.All(converter.lvwCurrency.Items.Cast(Of ListViewItem)(), Sub(item) Assert.True(item.Checked))
        Assert.True(converter.btnOk.Enabled)

        converter.chkSelection.Checked = False
        Assert.All(converter.lvwCurrency.Items.Cast(Of ListViewItem)(), Sub(item) Assert.False(item.Checked))
        Assert.False(converter.btnOk.Enabled)
    End Sub

    <Fact>
    Public Sub Cancel_ClosesTheConverter()
        Dim converter = OpenConverter(StartExcel())

        converter.btnCancel.PerformClick()

        Assert.True(converter.IsDisposed)
        Assert.Null(task_pane)
    End Sub

    <Fact>
    Public Sub Ok_ShowsTheRatesOfTheTickedCurrenciesAgainstTheBase()
        Dim host = StartExcel()
        Dim converter = OpenConverter(host)

        ' USD is passed first, yet the rows below are expected with GBP first.
        Dim output = Convert(converter, "Euro (EUR)", "USD", "GBP")

        Assert.True(converter.IsDisposed)
        Assert.True(output.Visible)
        Assert.Equal("Euro (EUR)", output.lblCurrency.Text)
        Assert.Equal({"Code", "Name", "Währung pro EUR", "EUR pro Währung"}, output.lvwConversion.Columns.Cast(Of ColumnHeader)().Select(Function(column) column.Text))
        Assert.Equal({Rates("GBP", "British Pound", GBP), Rates("USD", "US Dollar", USD)},
                     output.lvwConversion.Items.Cast(Of ListViewItem)().Select(Function(item) item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text).ToArray()))
        ' The conversion alone must leave no sheet named Foreign Exchange Rate among the
        ' workbook's sheets.
        Assert.DoesNotContain("Foreign Exchange Rate", host.Excel.Worksheets.Select(Function(sheet) sheet.Name))
    End Sub

    <Fact>
    Public Sub Back_ClosesTheOutputAndShowsTheConverterAgain()
        Dim output = Convert(OpenConverter(StartExcel()), "Euro (EUR)", "USD")

        output.btnBack.PerformClick()

        Assert.True(output.IsDisposed)
        ' Back puts a converter into task_pane again with every currency in its combo, the base
        ' included, so the count equals rates.csv's line count.
        Dim converter = CType(task_pane.Control, ucCurrencyConversion)
        Assert.True(converter.Visible)
        Assert.Equal(currencies.Length, converter.cboCurrency.Items.Count)
    End Sub

    <Fact>
    Public Sub Create_WritesTheCurrencyTableAndASecondRunReplacesItsRows()
        Dim host = StartExcel()
        Dim output = Convert(OpenConverter(host), "Euro (EUR)", "USD", "GBP")

        output.btnCopy.PerformClick()
        Dim sheet = host.Excel.Worksheets.Single(Function(each_sheet) each_sheet.Name = "Currency Table")
        Assert.Equal("Currency Table : Euro (EUR)", sheet.Range("A1").Value)
        Assert.Equal({"Code", "Name", "Währung pro EUR", "EUR pro Währung"}, SheetRow(sheet, 3))
        Assert.Equal(Rates("GBP", "British Pound", GBP), SheetRow(sheet, 4))
        Assert.Equal(Rates("USD", "US Dollar", USD), SheetRow(sheet, 5))

        ' A second run, with another base, reuses the sheet: its headings name the new base.
        output.btnBack.PerformClick()
        ' With USD as base the site divides each rate by USD's, so GBP shows 0.8551 / 1.0842 =
        ' 0.788692… as 0.78869 and its inverse 1.267921… as 1.26792.
        Convert(CType(task_pane.Control, ucCurrencyConversion), "US Dollar (USD)", "GBP").btnCopy.PerformClick()
        Assert.Same(sheet, host.Excel.Worksheets.Single(Function(each_sheet) each_sheet.Name = "Currency Table"))
        Assert.Equal("Currency Table : US Dollar (USD)", sheet.Range("A1").Value)
        Assert.Equal({"Code", "Name", "Währung pro USD", "USD pro Währung"}, SheetRow(sheet, 3))
        Assert.Equal(Rates("GBP", "British Pound", GBP / USD), SheetRow(sheet, 4))
        ' The second run has one target, so row 5, which held USD before, must come back empty
        ' rather than keep the old row.
        Assert.Equal({Nothing, Nothing, Nothing, Nothing}, SheetRow(sheet, 5))
    End Sub

End Class
