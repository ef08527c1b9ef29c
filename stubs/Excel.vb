' Stands in for Microsoft Excel's automation object "Excel.Application", made by
' CreateObject("Excel.Application") and used late-bound. Reading only: Workbooks.Open reads a real
' .xls or .xlsx workbook, every sheet, into memory through ExcelDataReader; writing is not provided.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Excel

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly mWorkbooks As New Workbooks()

        Public ReadOnly Property Workbooks() As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        ' The workbooks are held in memory: nothing is left to release.
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        ''' <summary>Reads the workbook at the path (.xls or .xlsx).</summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Return New Workbook(Filename)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly mSheets As New Sheets()

        Friend Sub New(ByVal path As String)
            Using stream As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                    Do
                        Dim rows As New List(Of Object())
                        While reader.Read()
                            Dim values(reader.FieldCount - 1) As Object
                            For c As Integer = 0 To reader.FieldCount - 1
                                values(c) = reader.GetValue(c)
                            Next
                            rows.Add(values)
                        End While
                        mSheets.Add(New Worksheet(rows))
                    Loop While reader.NextResult()
                End Using
            End Using
        End Sub

        Public ReadOnly Property Worksheets() As Sheets
            Get
                Return mSheets
            End Get
        End Property

        ' Read once when opened: nothing to save or release.
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub
    End Class

    ''' <summary>The sheets of a workbook, by 1-based number.</summary>
    Public Class Sheets
        Private ReadOnly mList As New List(Of Worksheet)

        Friend Sub Add(ByVal ws As Worksheet)
            mList.Add(ws)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
            Get
                ' Only a 1-based number works here, and one out of range throws the List's
                ' ArgumentOutOfRangeException; Excel also finds a sheet by its name and reports a
                ' bad index as a COM error.
                Return mList(index - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly mRows As List(Of Object())
        Private ReadOnly mRowCount As Integer
        Private ReadOnly mColumnCount As Integer

        Friend Sub New(ByVal rows As List(Of Object()))
            mRows = rows
            ' The used range is taken from A1 to the last row and column holding a value.
            For r As Integer = 0 To rows.Count - 1
                For c As Integer = 0 To rows(r).Length - 1
                    If Not IsBlank(rows(r)(c)) Then
                        If r + 1 > mRowCount Then mRowCount = r + 1
                        If c + 1 > mColumnCount Then mColumnCount = c + 1
                    End If
                Next
            Next
        End Sub

        Private Shared Function IsBlank(ByVal v As Object) As Boolean
            Return v Is Nothing OrElse v Is DBNull.Value OrElse (TypeOf v Is String AndAlso CStr(v) = "")
        End Function

        ''' <summary>The value at a 1-based row and column; Nothing for a blank cell.</summary>
        Friend Function ValueAt(ByVal row As Integer, ByVal col As Integer) As Object
            If row < 1 OrElse col < 1 OrElse row > mRows.Count Then Return Nothing
            Dim values As Object() = mRows(row - 1)
            If col > values.Length Then Return Nothing
            Dim v As Object = values(col - 1)
            If IsBlank(v) Then Return Nothing
            Return v
        End Function

        Public ReadOnly Property Cells() As Cells
            Get
                Return New Cells(Me)
            End Get
        End Property

        Public ReadOnly Property UsedRange() As UsedRange
            Get
                ' Excel's UsedRange begins at the first used cell rather than A1 and also counts
                ' cells that are only formatted, so its row and column counts can differ from
                ' these on a sheet with empty leading rows or columns.
                Return New UsedRange(mRowCount, mColumnCount)
            End Get
        End Property
    End Class

    Public Class Cells
        Private ReadOnly mSheet As Worksheet

        Friend Sub New(ByVal sheet As Worksheet)
            mSheet = sheet
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal col As Integer) As Range
            Get
                Return New Range(mSheet, row, col)
            End Get
        End Property
    End Class

    ''' <summary>One cell, read-only.</summary>
    Public Class Range
        Private ReadOnly mSheet As Worksheet
        Private ReadOnly mRow, mCol As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal col As Integer)
            mSheet = sheet
            mRow = row
            mCol = col
        End Sub

        Public ReadOnly Property Value() As Object
            Get
                Return mSheet.ValueAt(mRow, mCol)
            End Get
        End Property

    End Class

    Public Class UsedRange
        Private ReadOnly mRows, mColumns As Counted

        Friend Sub New(ByVal rowCount As Integer, ByVal columnCount As Integer)
            mRows = New Counted(rowCount)
            mColumns = New Counted(columnCount)
        End Sub

        Public ReadOnly Property Rows() As Counted
            Get
                Return mRows
            End Get
        End Property

        Public ReadOnly Property Columns() As Counted
            Get
                Return mColumns
            End Get
        End Property
    End Class

    Public Class Counted
        Private ReadOnly mCount As Integer

        Friend Sub New(ByVal count As Integer)
            mCount = count
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mCount
            End Get
        End Property
    End Class

End Namespace
