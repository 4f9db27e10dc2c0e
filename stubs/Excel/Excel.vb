' Stand-in for Excel's interop assembly: Excel and COM are not on these machines. It keeps the
' cells of each new workbook and writes them, tab-separated, to BookN.txt in the current directory
' each time a cell is set.
Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public Visible As Boolean
        Public ReadOnly Workbooks As New Workbooks

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        ''' <summary>The cells of the active workbook, the one added last.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return Workbooks.Last().Cells
            End Get
        End Property
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)

        Public Overloads Function Add(ByVal template As Object) As Workbook
            Dim book As New Workbook With {.Cells = New Range("Book" & (Count + 1) & ".txt")}
            MyBase.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Public Cells As Range
    End Class

    Public Class Range
        Private ReadOnly fileName As String
        Private ReadOnly rows As New List(Of List(Of String))

        Friend Sub New(ByVal fileName As String)
            Me.fileName = fileName
        End Sub

        Default Public WriteOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Object
            Set(ByVal value As Object)
                While rows.Count < row
                    rows.Add(New List(Of String))
                End While
                Dim cells = rows(row - 1)
                While cells.Count < column
                    cells.Add("")
                End While
                cells(column - 1) = CStr(value)
                System.IO.File.WriteAllLines(fileName, rows.Select(Function(r) String.Join(vbTab, r)))
            End Set
        End Property
    End Class
End Namespace
