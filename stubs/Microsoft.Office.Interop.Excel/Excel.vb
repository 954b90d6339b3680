' Stand-in for Microsoft.Office.Interop.Excel, Excel's COM interop, which needs Excel itself.
' Only the members that the program calls; the workbook is read for real through ExcelDataReader.
Imports System.Collections.Generic
Imports System.IO
Imports ExcelDataReader

Public Class Application
    Public ReadOnly Workbooks As New Workbooks
End Class

Public Class Workbooks
    Public Function Open(Filename As String) As Workbook
        Dim Book As New Workbook
        Using Stream As FileStream = File.Open(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Using Reader As IExcelDataReader = ExcelReaderFactory.CreateReader(Stream)
                Do
                    Dim Sheet As New Worksheet
                    While Reader.Read()
                        Dim Row(Reader.FieldCount - 1) As Object
                        For Column As Integer = 0 To Row.Length - 1
                            Row(Column) = Reader.GetValue(Column)
                        Next
                        Sheet.Rows.Add(Row)
                    End While
                    Book.Sheets(Reader.Name) = Sheet
                Loop While Reader.NextResult()
            End Using
        End Using
        Return Book
    End Function
End Class

Public Class Workbook
    Friend ReadOnly Sheets As New Dictionary(Of String, Worksheet)(StringComparer.OrdinalIgnoreCase)

    Public ReadOnly Property Worksheets(Name As String) As Worksheet
        Get
            ' An unknown sheet name throws KeyNotFoundException here, where Excel raises a COM
            ' error.
            Return Sheets(Name)
        End Get
    End Property

    ''' <summary>
    ''' Does nothing, since Open keeps no file open; Excel's Close closes the workbook.
    ''' </summary>
    Public Sub Close()
    End Sub
End Class

Public Class Worksheet
    Friend ReadOnly Rows As New List(Of Object())

    ' An empty cell's value is Nothing, as in Excel.
    Public ReadOnly Property Cells(Row As Integer, Column As Integer) As Range
        Get
            Dim Value As Object = Nothing
            If Row >= 1 AndAlso Row <= Rows.Count AndAlso Column >= 1 AndAlso Column <= Rows(Row - 1).Length Then
                Value = Rows(Row - 1)(Column - 1)
            End If
            If TypeOf Value Is DBNull Then Value = Nothing
            Return New Range With {.Value = Value}
        End Get
    End Property
End Class

Public Class Range
    Public Value As Object
End Class
