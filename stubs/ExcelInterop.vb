' Stand-in for Microsoft.Office.Interop.Excel (Excel, a host program that can't be had here). A workbook
' keeps the cells it is given; SaveAs writes the first sheet to the file as tab-separated text, one line
' per row from row 1, tabs and line breaks inside values written as spaces.
Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public Property Visible As Boolean

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook()
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Sheets

        Public Sub SaveAs(fileName As Object)
            Dim sheet As Worksheet = Worksheets.Items.FirstOrDefault()
            Dim sb As New StringBuilder()
            If sheet IsNot Nothing AndAlso sheet.Cells.Values.Count > 0 Then
                Dim rows As Integer = sheet.Cells.Values.Keys.Max(Function(k) k.Item1)
                Dim cols As Integer = sheet.Cells.Values.Keys.Max(Function(k) k.Item2)
                For r As Integer = 1 To rows
                    Dim line As New List(Of String)
                    For c As Integer = 1 To cols
                        Dim v As Object = Nothing
                        sheet.Cells.Values.TryGetValue(Tuple.Create(r, c), v)
                        line.Add(If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToString(v).Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")))
                    Next
                    sb.AppendLine(String.Join(vbTab, line))
                Next
            End If
            File.WriteAllText(CStr(fileName), sb.ToString(), New UTF8Encoding(False))
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Worksheet)

        ''' <summary>The new sheet goes first, as Excel puts it before the active one.</summary>
        Public Function Add() As Worksheet
            Dim sheet As New Worksheet()
            Items.Insert(0, sheet)
            Return sheet
        End Function
    End Class

    Public Class Worksheet
        Public ReadOnly Property Cells As New Range()
        Public ReadOnly Property Rows As New Range()
        Public ReadOnly Property Columns As New Range()
    End Class

    ''' <summary>Cells.Item(row, column) holds values; Rows.Item(n) gives a range whose format is kept but not written.</summary>
    Public Class Range
        Friend ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)

        Default Public Property Item(row As Object, Optional column As Object = Nothing) As Object
            Get
                Return New Range()
            End Get
            Set(value As Object)
                Values(Tuple.Create(CInt(row), CInt(column))) = value
            End Set
        End Property

        Public ReadOnly Property Font As New Font
        Public Property HorizontalAlignment As Object

        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Public Property Bold As Object
    End Class
End Namespace
