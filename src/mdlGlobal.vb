Imports Office = Microsoft.Office.Core

Module mdlGlobal
    Public sh As Microsoft.Office.Tools.Excel.Worksheet
    ''' <summary>
    ''' All three are String; the two arrays are two-dimensional and start as Nothing.
    ''' </summary>
    Public currency_data(,), converted_currency(,), selected_currency As String
    Public Const url As String = "http://www.xe.com/currencytables/?"
    Public task_pane As Microsoft.Office.Tools.CustomTaskPane

    '------------------------------------------------------------
    'load currency list
    '------------------------------------------------------------
    Sub load_currency_data()

        With Globals.ThisAddIn.Application
            .ScreenUpdating = False
            .DisplayAlerts = False
        End With

        Try
            Dim new_sheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim last_row, a As Integer

            new_sheet = Globals.ThisAddIn.Application.Worksheets.Add

            ' Imports the table of every currency, code in column A and name in column B, below the
            ' field names in row 1.
            With new_sheet.QueryTables.Add("URL;" & url, new_sheet.Range("$A$1"))
                .WebTables = """historicalRateTbl"""
                .Refresh(BackgroundQuery:=False)
            End With

            ' The row count is the upper bound, so the last row stays spare, as in converted_currency.
            last_row = new_sheet.Cells(new_sheet.Rows.Count, 1).End(Microsoft.Office.Interop.Excel.XlDirection.xlUp).Row
            ReDim currency_data(last_row - 1, 1)

            For a = 2 To last_row
                currency_data(a - 2, 0) = new_sheet.Cells(a, 1).Value
                currency_data(a - 2, 1) = new_sheet.Cells(a, 2).Value
            Next a

            new_sheet.Delete()
        Finally
            ' Turned back on also when the import fails.
            With Globals.ThisAddIn.Application
                .DisplayAlerts = True
                .ScreenUpdating = True
            End With
        End Try

    End Sub

    '
    'Displays input taskpane
    '
    Sub show_conversion_taskpane()
        Dim uc As System.Windows.Forms.UserControl = New ucCurrencyConversion
        show_taskpane(uc, "Berechnen", 310)
    End Sub

    '
    ' Displays results taskpane
    '
    Sub show_output_taskpane()
        Dim uc As System.Windows.Forms.UserControl = New ucOutput
        show_taskpane(uc, "Berechnen", 477)
    End Sub

    '
    'Helper to make sure all task panes displayed have the same base-properties
    '
    Sub show_taskpane(ByRef uc As System.Windows.Forms.UserControl, caption As String, width As Integer)
        Try
            Globals.ThisAddIn.Application.ScreenUpdating = False

            ' Each call adds a new pane and overwrites task_pane, so close_task_pane only reaches
            ' the most recently shown one.
            task_pane = Globals.ThisAddIn.CustomTaskPanes.Add(uc, caption)

            With task_pane
                ' The pane is floated first so Height can be set, since a pane docked right does
                ' not accept a height.
                .DockPosition = office.MsoCTPDockPosition.msoCTPDockPositionFloating
                .Height = 500
                .DockPosition = office.MsoCTPDockPosition.msoCTPDockPositionRight
                .Width = width
                .Visible = True
            End With

            Globals.ThisAddIn.Application.ScreenUpdating = True
        Catch ex As Exception
        End Try
    End Sub

    Sub close_task_pane()
        Try
            Globals.ThisAddIn.Application.ScreenUpdating = False
            If Not task_pane Is Nothing Then
                task_pane.Visible = False
                Globals.ThisAddIn.CustomTaskPanes.Remove(task_pane)
                task_pane = Nothing
            End If
            Globals.ThisAddIn.Application.ScreenUpdating = True
        Catch ex As Exception
        End Try
    End Sub

End Module
