' Stand-in for Excel automation (the Excel interop namespace), which needs Excel on Windows. It
' keeps the cells the export windows write; once Visible is set to True it shows them in a plain
' window with a grid, which fills as the code writes. Formatting is kept, not drawn.
Namespace Excel

    Public Enum XlHAlign
        xlHAlignCenter = -4108
    End Enum

    Public Enum XlVAlign
        xlVAlignCenter = -4108
    End Enum

    Public Enum Constants
        xlCenter = -4108
    End Enum

    Public Class Application
        Private ReadOnly cellvalues As New Dictionary(Of Point, Object)
        Private window As Form
        Private grid As DataGridView
        Public ReadOnly Property Workbooks As New Workbooks
        Public ReadOnly Property Cells As New Cells(Me)

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Function Range(ByVal cell1 As String) As Range
            ' Each call gives a new Range tied to no cell, so formatting set on it never reaches
            ' the cells; in Excel the range addresses cells of the active sheet.
            Return New Range
        End Function

        Public Property Visible As Boolean
            Get
                Return window IsNot Nothing AndAlso window.Visible
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso window Is Nothing Then
                    window = New Form With {.Text = "Excel", .Width = 800, .Height = 500}
                    grid = New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .RowHeadersWidth = 60}
                    window.Controls.Add(grid)
                    For Each kv As KeyValuePair(Of Point, Object) In cellvalues
                        show(kv.Key.Y, kv.Key.X, kv.Value)
                    Next
                End If
                If window IsNot Nothing Then window.Visible = value
            End Set
        End Property

        ''' <summary>The value written at row, column (both from 1), or Nothing.</summary>
        Public Function Value(ByVal row As Integer, ByVal column As Integer) As Object
            Dim v As Object = Nothing
            cellvalues.TryGetValue(New Point(column, row), v)
            Return v
        End Function

        Friend Sub setcell(ByVal row As Integer, ByVal column As Integer, ByVal v As Object)
            cellvalues(New Point(column, row)) = v
            If grid IsNot Nothing Then show(row, column, v)
        End Sub

        Private Sub show(ByVal row As Integer, ByVal column As Integer, ByVal v As Object)
            While grid.ColumnCount < column
                grid.Columns.Add("C" & grid.ColumnCount, ChrW(AscW("A"c) + grid.ColumnCount Mod 26))
            End While
            While grid.RowCount < row
                grid.Rows(grid.Rows.Add()).HeaderCell.Value = CStr(grid.RowCount)
            End While
            grid(column - 1, row - 1).Value = v
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        ''' <summary>
        ''' Adds no workbook and ignores the template, since the cells live on Application itself;
        ''' Excel opens a new workbook here.
        ''' </summary>
        Public Sub Add(Optional ByVal template As Object = Nothing)
        End Sub
    End Class

    Public Class Cells
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Default Public Property Item(ByVal row As Integer, ByVal column As Integer) As Object
            Get
                ' Indexing gives the stored value itself, not a Range as Excel's Cells does.
                Return app.Value(row, column)
            End Get
            Set(ByVal value As Object)
                app.setcell(row, column, value)
            End Set
        End Property
    End Class

    Public Class Range
        Public Property MergeCells As Boolean
        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders
    End Class

    Public Class Font
        Public Property Bold As Boolean
        Public Property Size As Double
    End Class

    Public Class Borders
        Public Property LineStyle As Object
    End Class
End Namespace
