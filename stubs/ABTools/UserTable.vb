' Stand-in for the vendor's UserTable grid control, which no registry serves: a small working
' replacement with only the members that the example windows use.
Namespace ABTools.UserControls
''' <summary>
''' A grid of cells. Each cell shows its own value, else its column's or row's default (in the order
''' that DefaultValuePriority sets), else the global default, else nothing.
''' </summary>
Public Class UserTable
    Inherits UserControl

    ''' <summary>
    ''' A value: the cell's back colour and its text. A structField equal to a new one means "no value".
    ''' </summary>
    Public Structure structField
        Public Backcolor As Color
        Public Text As structText

        Public Structure structText
            Public Color As Color
            Public Font As Font
            Public Text As String
        End Structure
    End Structure

    Public Enum enumDefaultValuePriority
        PreferColumn
        PreferRow
    End Enum

    Private ReadOnly lstColumnWidths As New List(Of Int32)
    Private ReadOnly lstRowHeights As New List(Of Int32)
    Private ReadOnly lstDefaultColumnValues As New List(Of structField)
    Private ReadOnly lstDefaultRowValues As New List(Of structField)
    Private ReadOnly dicValues As New Dictionary(Of Point, structField)
    Private udtGlobalDefaultValue As structField
    Private enumPriority As enumDefaultValuePriority
    Private clrGridColor As Color = Color.Black
    Private blnNoControlUpdate As Boolean

    Public Property LicenseKey As String

    Public Property DefaultValuePriority() As enumDefaultValuePriority
        Get
            Return enumPriority
        End Get
        Set(ByVal value As enumDefaultValuePriority)
            enumPriority = value
            Changed()
        End Set
    End Property

    Public Property GridColor() As Color
        Get
            Return clrGridColor
        End Get
        Set(ByVal value As Color)
            clrGridColor = value
            Changed()
        End Set
    End Property

    ''' <summary>
    ''' While True, changes don't repaint the control; set back to False, it repaints.
    ''' </summary>
    Public Property NoControlUpdate() As Boolean
        Get
            Return blnNoControlUpdate
        End Get
        Set(ByVal value As Boolean)
            blnNoControlUpdate = value
            Changed()
        End Set
    End Property

    ''' <summary>
    ''' The highest column index, -1 on an empty table.
    ''' </summary>
    Public ReadOnly Property MaxColumn() As Int32
        Get
            Return lstColumnWidths.Count - 1
        End Get
    End Property

    ''' <summary>
    ''' The highest row index, -1 on an empty table.
    ''' </summary>
    Public ReadOnly Property MaxRow() As Int32
        Get
            Return lstRowHeights.Count - 1
        End Get
    End Property

    Public Property GlobalDefaultValue() As structField
        Get
            Return udtGlobalDefaultValue
        End Get
        Set(ByVal value As structField)
            udtGlobalDefaultValue = value
            Changed()
        End Set
    End Property

    Public Property DefaultColumnValue(ByVal column As Int32) As structField
        Get
            Return lstDefaultColumnValues(column)
        End Get
        Set(ByVal value As structField)
            lstDefaultColumnValues(column) = value
            Changed()
        End Set
    End Property

    Public Property DefaultRowValue(ByVal row As Int32) As structField
        Get
            Return lstDefaultRowValues(row)
        End Get
        Set(ByVal value As structField)
            lstDefaultRowValues(row) = value
            Changed()
        End Set
    End Property

    Public Property Value(ByVal column As Int32, ByVal row As Int32) As structField
        Get
            Dim udtField As structField = Nothing
            dicValues.TryGetValue(New Point(column, row), udtField)
            Return udtField
        End Get
        Set(ByVal value As structField)
            dicValues(New Point(column, row)) = value
            Changed()
        End Set
    End Property

    ''' <summary>
    ''' Makes column 0 and row 0 of an empty table.
    ''' </summary>
    Public Sub addFirstCell(ByVal width As Int32, ByVal height As Int32)
        addColumn(width)
        addRow(height)
    End Sub

    Public Sub addColumn(ByVal width As Int32)
        lstColumnWidths.Add(width)
        lstDefaultColumnValues.Add(Nothing)
        Changed()
    End Sub

    Public Sub addRow(ByVal height As Int32)
        lstRowHeights.Add(height)
        lstDefaultRowValues.Add(Nothing)
        Changed()
    End Sub

    ''' <summary>
    ''' Drops the last column with its default and values; dropping the only column empties the table.
    ''' </summary>
    Public Sub removeColumn()
        RemoveLast(lstColumnWidths, lstDefaultColumnValues, Function(ptCell) ptCell.X)
    End Sub

    Public Sub removeRow()
        RemoveLast(lstRowHeights, lstDefaultRowValues, Function(ptCell) ptCell.Y)
    End Sub

    Private Sub RemoveLast(ByVal lstSizes As List(Of Int32), ByVal lstDefaults As List(Of structField), ByVal fnIndex As Func(Of Point, Int32))
        Dim intLast As Int32 = lstSizes.Count - 1

        If intLast = 0 Then
            lstColumnWidths.Clear()
            lstRowHeights.Clear()
            lstDefaultColumnValues.Clear()
            lstDefaultRowValues.Clear()
            dicValues.Clear()
        Else
            lstSizes.RemoveAt(intLast)
            lstDefaults.RemoveAt(intLast)
            For Each ptCell As Point In New List(Of Point)(dicValues.Keys)
                If fnIndex(ptCell) = intLast Then dicValues.Remove(ptCell)
            Next
        End If
        Changed()
    End Sub

    ''' <summary>
    ''' Draws, from (column, row), the columns and rows that fit in bounds (at least one of each) at its
    ''' top-left, then moves column and row on to the first part not yet drawn. Returns True while a
    ''' part is left.
    ''' </summary>
    Public Function printTable(ByVal g As Graphics, ByVal bounds As Rectangle, ByRef column As Int32, ByRef row As Int32) As Boolean
        If MaxColumn = -1 Then Return False

        Dim intLastColumn As Int32 = LastFitting(lstColumnWidths, column, bounds.Width)
        Dim intLastRow As Int32 = LastFitting(lstRowHeights, row, bounds.Height)

        ' Drawn through a bitmap: Mono misplaces text drawn straight onto a printer page.
        Using bmpPart As Bitmap = Render(column, row, intLastColumn, intLastRow)
            g.DrawImage(bmpPart, New Rectangle(bounds.Location, bmpPart.Size))
        End Using
        If intLastColumn < MaxColumn Then
            column = intLastColumn + 1
        ElseIf intLastRow < MaxRow Then
            column = 0
            row = intLastRow + 1
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the whole table, with its grid lines, as an image; an empty table gives a 1×1 image.
    ''' </summary>
    Public Sub saveTable(ByVal fileName As String, ByVal format As ImageFormat)
        Using bmpTable As Bitmap = Render(0, 0, MaxColumn, MaxRow)
            bmpTable.Save(fileName, format)
        End Using
    End Sub

    ''' <summary>
    ''' The cells from (firstColumn, firstRow) to (lastColumn, lastRow), with their grid lines, in a bitmap
    ''' of their size.
    ''' </summary>
    Private Function Render(ByVal firstColumn As Int32, ByVal firstRow As Int32, ByVal lastColumn As Int32, ByVal lastRow As Int32) As Bitmap
        Dim bmpPart As New Bitmap(lstColumnWidths.GetRange(firstColumn, lastColumn - firstColumn + 1).Sum() + 1, lstRowHeights.GetRange(firstRow, lastRow - firstRow + 1).Sum() + 1)

        Using g As Graphics = Graphics.FromImage(bmpPart)
            g.Clear(BackColor)
            DrawCells(g, firstColumn, firstRow, lastColumn, lastRow)
        End Using
        Return bmpPart
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        DrawCells(e.Graphics, 0, 0, MaxColumn, MaxRow)
    End Sub

    Private Sub Changed()
        If Not blnNoControlUpdate Then Invalidate()
    End Sub

    ''' <summary>
    ''' The one drawing routine for screen, printing and saving: the cells from (firstColumn, firstRow)
    ''' to (lastColumn, lastRow), with the first at the top-left corner.
    ''' </summary>
    Private Sub DrawCells(ByVal g As Graphics, ByVal firstColumn As Int32, ByVal firstRow As Int32, ByVal lastColumn As Int32, ByVal lastRow As Int32)
        Dim intTop As Int32 = 0

        Using penGrid As New Pen(clrGridColor)
            For intRow As Int32 = firstRow To lastRow
                Dim intLeft As Int32 = 0
                For intColumn As Int32 = firstColumn To lastColumn
                    Dim rctCell As New Rectangle(intLeft, intTop, lstColumnWidths(intColumn), lstRowHeights(intRow))
                    Dim udtField As structField = Shown(intColumn, intRow)

                    Using brBack As New SolidBrush(udtField.Backcolor), brText As New SolidBrush(udtField.Text.Color)
                        g.FillRectangle(brBack, rctCell)
                        g.DrawString(udtField.Text.Text, If(udtField.Text.Font, Font), brText, rctCell)
                    End Using
                    g.DrawRectangle(penGrid, rctCell)
                    intLeft += rctCell.Width
                Next
                intTop += lstRowHeights(intRow)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' What a cell shows: its own value, else the preferred default, the other one, the global default.
    ''' </summary>
    Private Function Shown(ByVal column As Int32, ByVal row As Int32) As structField
        Dim udtValues As structField() = {Value(column, row), lstDefaultColumnValues(column), lstDefaultRowValues(row), udtGlobalDefaultValue}

        If enumPriority = enumDefaultValuePriority.PreferRow Then Array.Reverse(udtValues, 1, 2)
        For Each udtField As structField In udtValues
            If Not udtField.Equals(New structField) Then Return udtField
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The last index from first on whose sizes, added up, fit in space; first itself at least.
    ''' </summary>
    Private Shared Function LastFitting(ByVal lstSizes As List(Of Int32), ByVal first As Int32, ByVal space As Int32) As Int32
        Dim intLast As Int32 = first
        Dim intUsed As Int32 = lstSizes(first)

        Do While intLast < lstSizes.Count - 1 AndAlso intUsed + lstSizes(intLast + 1) <= space
            intLast += 1
            intUsed += lstSizes(intLast)
        Loop
        Return intLast
    End Function
End Class
End Namespace
