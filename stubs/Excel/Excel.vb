' A plain stand-in for Microsoft Excel, reached through Microsoft.Office.Interop.Excel. Excel is a
' host program that no registry here serves, and Mono has no COM. It holds only the members
' FracRisk's two exports call: a new workbook has Sheet1..Sheet3, Worksheets.Add puts a new sheet
' before the active one and makes it active, sheets are found by name in any case or by number,
' Range("A1").Formula keeps each cell's value and Delete removes a sheet. Visible = True shows the
' workbook in a window titled Caption, a tab per sheet with its cells in a grid.
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Private Shared count As Integer
        Private ReadOnly window As New Form()
        Private ReadOnly refresh As New Timer() With {.Interval = 100}

        Public ReadOnly Property Workbooks As New Workbooks()
        Public ReadOnly Property Caption As String
        Public Property ScreenUpdating As Boolean

        Public Sub New()
            count += 1
            Caption = "Book" & count & " - Excel stand-in"
            window.Text = Caption
            window.Size = New Drawing.Size(700, 500)
            AddHandler refresh.Tick, Sub() ShowSheets()
            AddHandler window.FormClosed, Sub() refresh.Stop()
        End Sub

        Public Property Visible As Boolean
            Get
                Return window.Visible
            End Get
            Set(value As Boolean)
                window.Visible = value
                If value Then refresh.Start() : ShowSheets()
            End Set
        End Property

        ' Fills the window again from the workbook whenever something in it changed.
        Private Sub ShowSheets()
            If Workbooks.Count = 0 OrElse Not Workbooks(0).Changed Then Return
            Workbooks(0).Changed = False
            Dim tabs As New TabControl() With {.Dock = DockStyle.Fill}
            For Each sheet As Worksheet In Workbooks(0).Sheets
                Dim grid As New DataGridView() With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
                For c = 0 To sheet.Columns - 1
                    grid.Columns.Add(ChrW(65 + c), ChrW(65 + c))
                Next
                For r = 1 To sheet.Rows
                    Dim row As New List(Of Object)
                    For c = 0 To sheet.Columns - 1
                        row.Add(sheet.Value(ChrW(65 + c) & r))
                    Next
                    grid.Rows.Add(row.ToArray())
                Next
                Dim page As New TabPage(sheet.Name)
                page.Controls.Add(grid)
                tabs.TabPages.Add(page)
            Next
            window.Controls.Clear()
            window.Controls.Add(tabs)
        End Sub
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)

        Public Overloads Function Add() As Workbook
            Dim book As New Workbook()
            MyBase.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend Changed As Boolean = True
        Public ReadOnly Property Sheets As New Sheets(Me)

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return Sheets
            End Get
        End Property

        Public Sub New()
            For i = 1 To 3
                Sheets.Insert(Sheets.Count, New Worksheet(Me, "Sheet" & i))
            Next
        End Sub
    End Class

    Public Class Sheets
        Inherits List(Of Worksheet)
        Private ReadOnly book As Workbook
        Private active As Integer

        Friend Sub New(book As Workbook)
            Me.book = book
        End Sub

        ' A sheet by its name, in any case, or by its number from 1.
        Default Public Shadows ReadOnly Property Item(index As Object) As Worksheet
            Get
                If TypeOf index Is String Then Return Find(Function(s) String.Equals(s.Name, index, StringComparison.OrdinalIgnoreCase))
                Return MyBase.Item(CInt(index) - 1)
            End Get
        End Property

        Public Overloads Function Add() As Worksheet
            Dim sheet As New Worksheet(book, "Sheet" & (Count + 1))
            Insert(active, sheet)
            book.Changed = True
            Return sheet
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly book As Workbook
        Private sheetName As String
        Private ReadOnly cells As New Dictionary(Of String, Range)(StringComparer.OrdinalIgnoreCase)
        Friend Rows, Columns As Integer

        Friend Sub New(book As Workbook, name As String)
            Me.book = book
            sheetName = name
        End Sub

        Public Property Name As String
            Get
                Return sheetName
            End Get
            Set(value As String)
                sheetName = value
                book.Changed = True
            End Set
        End Property

        ' One cell, such as "B12".
        Public ReadOnly Property Range(cell As String) As Range
            Get
                If Not cells.ContainsKey(cell) Then
                    Dim letters = cell.TrimEnd("0123456789".ToCharArray())
                    Columns = Math.Max(Columns, AscW(Char.ToUpper(letters(0))) - 64)
                    Rows = Math.Max(Rows, CInt(cell.Substring(letters.Length)))
                    cells(cell) = New Range(book)
                End If
                Return cells(cell)
            End Get
        End Property

        Friend Function Value(cell As String) As Object
            Return If(cells.ContainsKey(cell), cells(cell).Formula, Nothing)
        End Function

        Public Sub Delete()
            book.Sheets.Remove(Me)
            book.Changed = True
        End Sub
    End Class

    Public Class Range
        Private ReadOnly book As Workbook
        Private value As Object

        Friend Sub New(book As Workbook)
            Me.book = book
        End Sub

        Public Property Formula As Object
            Get
                Return value
            End Get
            Set(v As Object)
                value = v
                book.Changed = True
            End Set
        End Property
    End Class
End Namespace
