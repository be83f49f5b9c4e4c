' Stand-in for Excel's object model (Microsoft.Office.Interop.Excel), with only the members that
' the add-in calls. Sheets keep their cells in memory; QueryTable.Refresh does Excel's web query.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlDirection
        xlUp = -4162
    End Enum

    Public Enum XlSearchDirection
        xlNext = 1
    End Enum

    Public Enum XlCellInsertionMode
        xlInsertDeleteCells = 1
    End Enum

    Public Enum XlHAlign
        xlHAlignRight = -4152
    End Enum

    Public Class Application
        Private _screenUpdating As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Worksheets As New Sheets

        ' Raised when ScreenUpdating turns True, so that the host redraws the workbook.
        Friend Event Redraw()

        Public Sub New()
            Worksheets.Add()
        End Sub

        Public Property ScreenUpdating As Boolean
            Get
                Return _screenUpdating
            End Get
            Set(value As Boolean)
                _screenUpdating = value
                If value Then RaiseEvent Redraw()
            End Set
        End Property
    End Class

    Public Class Sheets
        Inherits System.Collections.ObjectModel.Collection(Of Worksheet)
        Private added As Integer

        Public Overloads Function Add() As Worksheet
            added += 1
            Dim sheet As New Worksheet(Me, "Tabelle" & added)
            ' The sheet goes last; Excel's Worksheets.Add with no Before or After puts it before
            ' the active sheet.
            MyBase.Add(sheet)
            Return sheet
        End Function
    End Class

    Public Class Worksheet
        Public Const RowCount As Integer = 1048576
        Private ReadOnly sheets As Sheets
        Private _name As String
        Friend ReadOnly Data As New Dictionary(Of (Row As Integer, Column As Integer), Cell)
        Public ReadOnly Property QueryTables As New QueryTables

        Friend Sub New(sheets As Sheets, name As String)
            Me.sheets = sheets
            _name = name
        End Sub

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                ' Only a name another sheet uses is refused here; Excel also refuses empty names,
                ' names over 31 characters and the characters : \ / ? * [ ].
                For Each other In sheets
                    If other IsNot Me AndAlso String.Equals(other.Name, value, StringComparison.OrdinalIgnoreCase) Then
                        Throw New ArgumentException("There is a sheet named " & value & " already.")
                    End If
                Next
                _name = value
            End Set
        End Property

        ' Every row, by its cell in column A, so that Rows.Count is the sheet's row count.
        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, RowCount, 1)
            End Get
        End Property

        Public ReadOnly Property Cells(row As Integer, column As Integer) As Range
            Get
                Return New Range(Me, row, column, row, column)
            End Get
        End Property

        ' One cell ("A1") or a rectangle ("B2:B57"), with or without "$".
        Public ReadOnly Property Range(address As String) As Range
            Get
                Dim m = Regex.Match(address.Replace("$", ""), "^([A-Z]+)(\d+)(?::([A-Z]+)(\d+))?$", RegexOptions.IgnoreCase)
                If Not m.Success Then Throw New ArgumentException("Not a cell address: " & address)
                Dim last = If(m.Groups(3).Success, 3, 1)
                Return New Range(Me, CInt(m.Groups(2).Value), ColumnNumber(m.Groups(1).Value), CInt(m.Groups(last + 1).Value), ColumnNumber(m.Groups(last).Value))
            End Get
        End Property

        Private Shared Function ColumnNumber(letters As String) As Integer
            Dim number = 0
            For Each letter In letters.ToUpperInvariant()
                number = number * 26 + AscW(letter) - AscW("A"c) + 1
            Next
            Return number
        End Function

        Friend Function Cell(row As Integer, column As Integer) As Cell
            If Not Data.ContainsKey((row, column)) Then Data((row, column)) = New Cell
            Return Data((row, column))
        End Function

        Public Sub Delete()
            ' The sheet goes at once; Excel asks first unless DisplayAlerts is False, and will not
            ' delete the last visible sheet.
            sheets.Remove(Me)
        End Sub
    End Class

    Friend Class Cell
        Public Value As Object
        Public ReadOnly Font As New Font
        Public HorizontalAlignment As Object
        Public NumberFormat As Object

        Public Function Filled() As Boolean
            Return Value IsNot Nothing AndAlso CStr(Value) <> ""
        End Function
    End Class

    Public Class Font
        Public Property Bold As Boolean
        Public Property Size As Double = 11
    End Class

    ' A rectangle of cells; Value and the formats are those of its first cell.
    Public Class Range
        Public ReadOnly Property Worksheet As Worksheet
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Private ReadOnly lastRow, lastColumn As Integer

        Friend Sub New(sheet As Worksheet, row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer)
            Worksheet = sheet
            Row = Math.Min(row1, row2)
            lastRow = Math.Max(row1, row2)
            Column = Math.Min(column1, column2)
            lastColumn = Math.Max(column1, column2)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return (lastRow - Row + 1) * (lastColumn - Column + 1)
            End Get
        End Property

        Private Function Holds(cell As (Row As Integer, Column As Integer)) As Boolean
            Return cell.Row >= Row AndAlso cell.Row <= lastRow AndAlso cell.Column >= Column AndAlso cell.Column <= lastColumn
        End Function

        Public Property Value As Object
            Get
                Return Worksheet.Cell(Row, Column).Value
            End Get
            Set(value As Object)
                ' Only the first cell is written; Excel writes every cell of the range and reads a
                ' multi-cell range as a 2-D array.
                Worksheet.Cell(Row, Column).Value = value
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return Worksheet.Cell(Row, Column).Font
            End Get
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return Worksheet.Cell(Row, Column).HorizontalAlignment
            End Get
            Set(value As Object)
                Worksheet.Cell(Row, Column).HorizontalAlignment = value
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Return Worksheet.Cell(Row, Column).NumberFormat
            End Get
            Set(value As Object)
                Worksheet.Cell(Row, Column).NumberFormat = value
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Worksheet, 1, Column, Worksheet.RowCount, lastColumn)
            End Get
        End Property

        ' The host's grid sizes its columns by itself.
        Public Sub AutoFit()
        End Sub

        ' xlUp: the last filled cell at or above this one in its column, row 1 when there is none.
        Public ReadOnly Property [End](direction As XlDirection) As Range
            Get
                ' The direction is never read; unlike Excel's xlUp, which moves upward off a
                ' filled starting cell, a filled cell below row 1 here returns itself.
                Dim found = 1
                For Each entry In Worksheet.Data
                    If entry.Key.Column = Column AndAlso entry.Key.Row <= Row AndAlso entry.Key.Row > found AndAlso entry.Value.Filled() Then found = entry.Key.Row
                Next
                Return Worksheet.Cells(found, Column)
            End Get
        End Property

        ' The first cell, row by row, whose text contains What; case counts only with MatchCase.
        Public Function Find(What As Object, Optional SearchDirection As XlSearchDirection = XlSearchDirection.xlNext, Optional MatchCase As Boolean = False) As Range
            ' SearchDirection is never read; Excel begins after the range's first cell, so that
            ' cell is checked last.
            Dim comparison = If(MatchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim found = (Row:=Integer.MaxValue, Column:=Integer.MaxValue)
            For Each entry In Worksheet.Data
                If Holds(entry.Key) AndAlso entry.Value.Filled() AndAlso CStr(entry.Value.Value).IndexOf(CStr(What), comparison) >= 0 AndAlso
                   (entry.Key.Row < found.Row OrElse (entry.Key.Row = found.Row AndAlso entry.Key.Column < found.Column)) Then found = entry.Key
            Next
            Return If(found.Row = Integer.MaxValue, Nothing, Worksheet.Cells(found.Row, found.Column))
        End Function

        Public Sub ClearContents()
            For Each entry In Worksheet.Data
                If Holds(entry.Key) Then entry.Value.Value = Nothing
            Next
        End Sub
    End Class

    Public Class QueryTables
        Public Function Add(Connection As Object, Destination As Range) As QueryTable
            ' The table is not added to this collection, unlike Excel's QueryTables.Add.
            Return New QueryTable(CStr(Connection), Destination)
        End Function
    End Class

    Public Class QueryTable
        Private ReadOnly connection As String
        Private ReadOnly destination As Range
        Public Name, WebTables As String
        Public FieldNames, RowNumbers, FillAdjacentFormulas, PreserveFormatting, RefreshOnFileOpen, BackgroundQuery,
               SavePassword, SaveData, AdjustColumnWidth, WebPreFormattedTextToColumns, WebConsecutiveDelimitersAsOne,
               WebSingleBlockTextImport, WebDisableDateRecognition, WebDisableRedirections As Boolean
        Public RefreshStyle As XlCellInsertionMode
        Public RefreshPeriod As Integer

        Friend Sub New(connection As String, destination As Range)
            Me.connection = connection
            Me.destination = destination
        End Sub

        ' Downloads the address after "URL;" and writes the rows of the HTML table whose id
        ' WebTables names into the cells from the destination down and to the right. Texts that
        ' are numbers in the invariant culture are stored as numbers, as Excel's import does.
        Public Sub Refresh(Optional BackgroundQuery As Boolean = True)
            ' BackgroundQuery and all settings other than WebTables go unread, so the call blocks
            ' and overwrites cells; Excel can refresh in the background and, with
            ' xlInsertDeleteCells, shifts cells.
            Dim page = New System.Net.WebClient With {.Encoding = System.Text.Encoding.UTF8}.DownloadString(connection.Substring("URL;".Length))
            Dim options = RegexOptions.Singleline Or RegexOptions.IgnoreCase
            Dim table = Regex.Match(page, "<table[^>]*\bid=""" & Regex.Escape(WebTables.Trim(""""c)) & """[^>]*>(.*?)</table>", options)
            If Not table.Success Then Throw New InvalidOperationException("The web query found no table " & WebTables & ".")

            Dim row = destination.Row
            For Each tr As Match In Regex.Matches(table.Groups(1).Value, "<tr[^>]*>(.*?)</tr>", options)
                Dim column = destination.Column
                For Each cell As Match In Regex.Matches(tr.Groups(1).Value, "<t[hd][^>]*>(.*?)</t[hd]>", options)
                    Dim text = System.Net.WebUtility.HtmlDecode(Regex.Replace(cell.Groups(1).Value, "<[^>]*>", "")).Trim()
                    Dim number As Double
                    destination.Worksheet.Cells(row, column).Value = If(Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, number), CObj(number), text)
                    column += 1
                Next
                row += 1
            Next
        End Sub
    End Class

End Namespace
