' Stand-in for Excel as the program that loads the add-in: it loads the add-in's dll, starts it,
' and shows a plain window with the ribbon's buttons and the workbook's sheets as grids.
Public Class ExcelHost
    Inherits Form

    Public ReadOnly Excel As New Global.Microsoft.Office.Interop.Excel.Application
    Public ReadOnly RibbonBar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
    Private ReadOnly SheetTabs As New TabControl With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Excel"
        ClientSize = New System.Drawing.Size(800, 600)
        Controls.Add(SheetTabs)
        Controls.Add(RibbonBar)
        AddHandler Excel.Redraw, AddressOf ShowSheets
        ShowSheets()
    End Sub

    <STAThread>
    Shared Sub Main(args As String())
        Application.Run(LoadAddIn(args(0)))
    End Sub

    ' Loads the add-in as Excel does: each add-in class is handed the application and started,
    ' and the buttons of each ribbon join the ribbon bar.
    Public Shared Function LoadAddIn(path As String) As ExcelHost
        Dim host As New ExcelHost
        For Each type In System.Reflection.Assembly.LoadFrom(path).GetTypes()
            If type.IsSubclassOf(GetType(Global.Microsoft.Office.Tools.AddInBase)) Then
                CType(Activator.CreateInstance(type), Global.Microsoft.Office.Tools.AddInBase).Start(host.Excel)
            ElseIf type.IsSubclassOf(GetType(Global.Microsoft.Office.Tools.Ribbon.RibbonBase)) Then
                For Each ribbonTab In CType(Activator.CreateInstance(type), Global.Microsoft.Office.Tools.Ribbon.RibbonBase).Tabs
                    For Each group In ribbonTab.Groups
                        For Each item In group.Items
                            Dim button As New Button With {.Text = item.Label, .AutoSize = True}
                            AddHandler button.Click, Sub() item.PerformClick()
                            host.RibbonBar.Controls.Add(button)
                        Next
                    Next
                Next
            End If
        Next
        Return host
    End Function

    ' One tab a sheet, showing its filled cells; the newest sheet is shown.
    Private Sub ShowSheets()
        For Each page In SheetTabs.TabPages.Cast(Of TabPage)().ToArray()
            page.Dispose()
        Next
        For Each sheet In Excel.Worksheets
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                               .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
            For Each entry In sheet.Data
                If entry.Value.Filled() Then
                    If grid.ColumnCount < entry.Key.Column Then grid.ColumnCount = entry.Key.Column
                    If grid.RowCount < entry.Key.Row Then grid.RowCount = entry.Key.Row
                    With grid(entry.Key.Column - 1, entry.Key.Row - 1)
                        .Value = entry.Value.Value
                        If entry.Value.Font.Bold Then .Style.Font = New System.Drawing.Font(grid.Font, System.Drawing.FontStyle.Bold)
                    End With
                End If
            Next
            SheetTabs.TabPages.Add(sheet.Name)
            SheetTabs.TabPages(SheetTabs.TabCount - 1).Controls.Add(grid)
        Next
        SheetTabs.SelectedIndex = SheetTabs.TabCount - 1
    End Sub

End Class
