' Stand-in for Microsoft Excel's interop assembly (Microsoft.Office.Interop.Excel), which is a
' host program that cannot be had here. It holds only the types and members the program calls:
' workbooks and sheets keep the values they are given, and SaveAs writes every sheet's cells as
' SpreadsheetML 2003 XML, which spreadsheet programs open. Charts are kept but not drawn.
Imports System.Collections.Generic
Imports System.IO
Imports System.Security

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlChartType
        xlPie = 5
        xlBarClustered = 57
    End Enum

    Public Enum Constants
        xlBottom = -4107
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        ''' <summary>
        ''' Quit does nothing in this stub, unlike Excel, which closes the application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        ' A new workbook holds one sheet, "Sheet1", as Excel's does.
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim Book As New Workbook
            Book.Worksheets.Add()
            Book.ActiveSheet.Name = "Sheet1"
            Return Book
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As Sheets
        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property
        Public Property ActiveSheet As Object

        Public Sub New()
            Worksheets = New Sheets(Me)
        End Sub

        ''' <summary>
        ''' Close does nothing in this stub, unlike Excel's Workbook.Close, which closes the
        ''' workbook.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Book As Workbook
        Friend ReadOnly List As New List(Of Worksheet)

        Friend Sub New(ByVal Owner As Workbook)
            Book = Owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ' A sheet by its 1-based index or by its name (case ignored); Nothing when there is none.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                If TypeOf Index Is String Then
                    ' A name that matches no sheet gives Nothing in this stub, unlike Excel, which
                    ' raises an error.
                    Return List.Find(Function(S) String.Compare(S.Name, CStr(Index), True) = 0)
                End If
                Return List(CInt(Index) - 1)
            End Get
        End Property

        ' The new sheet goes after the sheet given (at the end when none is) and becomes active.
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Type As Object = Nothing) As Object
            Dim Sheet As New Worksheet(Me)
            ' With neither Before nor After, this stub puts the sheet at the end, while Excel puts
            ' it before the active sheet; Count and Type are ignored, where Excel adds Count
            ' sheets.
            Dim At As Integer = List.Count
            If Before IsNot Nothing Then At = List.IndexOf(CType(Before, Worksheet))
            If After IsNot Nothing Then At = List.IndexOf(CType(After, Worksheet)) + 1
            Sheet.Name = "Sheet" & (List.Count + 1)
            List.Insert(At, Sheet)
            Book.ActiveSheet = Sheet
            Return Sheet
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly Owner As Sheets
        Friend ReadOnly Values As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))
        Friend ReadOnly Widths As New Dictionary(Of Integer, Double)
        Private ReadOnly Charts As New ChartObjects

        Public Property Name As String

        Friend Sub New(ByVal Sheets As Sheets)
            Owner = Sheets
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 0, 0)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 0, 0, ByColumn:=True)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 0, 0, ByRow:=True)
            End Get
        End Property

        ' A range by its address, such as "A3" or "B5:C9"; it names the cells at its top left.
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                ' Cell2 is ignored in this stub, unlike Excel, where Range(Cell1, Cell2) spans
                ' both cells.
                Dim Address As String = CStr(Cell1).Split(":"c)(0).ToUpperInvariant()
                Dim Col As Integer = 0
                Dim I As Integer = 0
                While I < Address.Length AndAlso Char.IsLetter(Address(I))
                    Col = Col * 26 + AscW(Address(I)) - 64
                    I += 1
                End While
                Return New Range(Me, CInt(Address.Substring(I)), Col, CStr(Cell1))
            End Get
        End Property

        Public Function ChartObjects(Optional ByVal Index As Object = Nothing) As Object
            ' Index is ignored in this stub, which always returns the whole collection, while
            ' Excel returns a single ChartObject when Index is given.
            Return Charts
        End Function

        Public Sub Delete()
            Owner.List.Remove(Me)
        End Sub

        ' Writes every sheet of the workbook, not only this one, as Excel's SaveAs does.
        Public Sub SaveAs(ByVal Filename As String)
            Using W As New StreamWriter(Filename, False, New Text.UTF8Encoding(False))
                W.WriteLine("<?xml version=""1.0""?>")
                W.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
                W.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
                For Each Sheet In Owner.List
                    W.WriteLine(" <Worksheet ss:Name=""" & SecurityElement.Escape(Sheet.Name) & """><Table>")
                    For Each Col In Sheet.Widths
                        W.WriteLine("  <Column ss:Index=""" & Col.Key & """ ss:Width=""" & (Col.Value * 5.25).ToString(Globalization.CultureInfo.InvariantCulture) & """/>")
                    Next
                    For Each Row In Sheet.Values
                        W.Write("  <Row ss:Index=""" & Row.Key & """>")
                        For Each Cell In Row.Value
                            Dim Numeric As Boolean = TypeOf Cell.Value Is Double OrElse TypeOf Cell.Value Is Single OrElse TypeOf Cell.Value Is Decimal OrElse TypeOf Cell.Value Is Integer OrElse TypeOf Cell.Value Is Short OrElse TypeOf Cell.Value Is Long
                            Dim Text As String = If(Numeric, Convert.ToString(Cell.Value, Globalization.CultureInfo.InvariantCulture), Convert.ToString(Cell.Value))
                            W.Write("<Cell ss:Index=""" & Cell.Key & """><Data ss:Type=""" & If(Numeric, "Number", "String") & """>" & SecurityElement.Escape(Text) & "</Data></Cell>")
                        Next
                        W.WriteLine("</Row>")
                    Next
                    W.WriteLine(" </Table></Worksheet>")
                Next
                W.WriteLine("</Workbook>")
            End Using
        End Sub
    End Class

    ' A cell, a column or a row of a sheet, or the whole grid of cells (row and column 0).
    Public Class Range
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly Row As Integer
        Private ReadOnly Col As Integer
        Private ReadOnly ByColumn As Boolean
        Private ReadOnly ByRow As Boolean
        Public ReadOnly Address As String
        Public Property WrapText As Object

        Friend Sub New(ByVal Sheet As Worksheet, ByVal Row As Integer, ByVal Col As Integer, Optional ByVal Address As String = Nothing, Optional ByVal ByColumn As Boolean = False, Optional ByVal ByRow As Boolean = False)
            Me.Sheet = Sheet
            Me.Row = Row
            Me.Col = Col
            Me.Address = Address
            Me.ByColumn = ByColumn
            Me.ByRow = ByRow
        End Sub

        ' Cells(row, column) is a cell; Columns(n) and Rows(n) are a column and a row. Assigning to
        ' it sets the cell's value.
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                If ByColumn Then Return New Range(Sheet, 0, CInt(RowIndex), ByColumn:=True)
                If ByRow Then Return New Range(Sheet, CInt(RowIndex), 0, ByRow:=True)
                Return New Range(Sheet, CInt(RowIndex), CInt(ColumnIndex))
            End Get
            Set(ByVal Value As Object)
                Dim Cell As New Range(Sheet, CInt(RowIndex), CInt(ColumnIndex))
                Cell.Value = Value
            End Set
        End Property

        Public Property Value As Object
            Get
                Dim Cols As SortedDictionary(Of Integer, Object) = Nothing
                Dim Found As Object = Nothing
                If Sheet.Values.TryGetValue(Row, Cols) Then Cols.TryGetValue(Col, Found)
                Return Found
            End Get
            Set(ByVal NewValue As Object)
                If TypeOf NewValue Is Range Then NewValue = CType(NewValue, Range).Value
                If Not Sheet.Values.ContainsKey(Row) Then Sheet.Values(Row) = New SortedDictionary(Of Integer, Object)
                Sheet.Values(Row)(Col) = NewValue
            End Set
        End Property

        Public Property ColumnWidth As Double
            Get
                Dim Width As Double = 8.43
                Sheet.Widths.TryGetValue(Col, Width)
                Return Width
            End Get
            Set(ByVal Width As Double)
                Sheet.Widths(Col) = Width
            End Set
        End Property

        ' Points from the sheet's left edge: the widths of the columns before this one.
        Public ReadOnly Property Left As Double
            Get
                Dim Points As Double = 0
                For I As Integer = 1 To Col - 1
                    Points += New Range(Sheet, 0, I).ColumnWidth * 5.25
                Next
                Return Points
            End Get
        End Property

        ' Points from the sheet's top edge, at Excel's standard row height of 15 points.
        Public ReadOnly Property Top As Double
            Get
                Return (Row - 1) * 15
            End Get
        End Property
    End Class

    Public Class ChartObjects
        Private ReadOnly List As New List(Of ChartObject)
        Public Function Add(ByVal Left As Double, ByVal Top As Double, ByVal Width As Double, ByVal Height As Double) As ChartObject
            ' Left, Top, Width and Height are ignored in this stub, while Excel places and sizes
            ' the chart with them.
            Dim Item As New ChartObject
            List.Add(Item)
            Return Item
        End Function
    End Class

    Public Class ChartObject
        Public ReadOnly Property Chart As New Chart
    End Class

    Public Class Font
        Public Property Size As Object
    End Class

    Public Class ChartTitle
        Public Property Caption As String
        Public ReadOnly Property Font As New Font
    End Class

    Public Class Legend
        Public Property Position As Object
        Public ReadOnly Property Font As New Font
    End Class

    Public Class Series
        Public Property HasDataLabels As Boolean
        Public Property XValues As Object
    End Class

    Public Class Chart
        Private Source As Range
        Private ReadOnly Series As New Series
        Public Property ChartType As XlChartType
        Public Property HasTitle As Boolean
        Public ReadOnly Property ChartTitle As New ChartTitle
        Public Property HasLegend As Boolean
        Public ReadOnly Property Legend As New Legend

        Public Sub SetSourceData(ByVal Source As Range)
            Me.Source = Source
        End Sub

        ' The chart's one series comes from its source data.
        Public Function SeriesCollection(ByVal Index As Object) As Object
            If Source Is Nothing Then Throw New ArgumentException("The chart has no source data.")
            ' Index is ignored in this stub, which returns the same single series for any index,
            ' unlike Excel, which returns the series at that index.
            Return Series
        End Function
    End Class

End Namespace
