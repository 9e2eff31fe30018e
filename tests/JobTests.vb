<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test a job of shared/JOBS.md, each on both windows, then the error paths that the windows check.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' Feeds every Theory below both example window types, so each case runs once on Form1 and once
    ''' on Example.
    ''' </summary>
    Public Shared ReadOnly Property Windows() As IEnumerable(Of Object())
        Get
            Return {New Object() {GetType(ExampleForUsingUserTable.Form1)}, New Object() {GetType(ExampleForUsingUserTable.Example)}}
        End Get
    End Property

    ''' <summary>
    ''' The four groups of value boxes. The tests build each group's box and button names
    ''' (txt…Value, cmd…Set, cmd…Unset, cmd…Font, cmd…Backcolor, cmd…Textcolor) from these prefixes.
    ''' </summary>
    Private Shared ReadOnly Prefixes As String() = {"GDV", "DCV", "DRV", "FV"}

    ''' <summary>
    ''' Answers a font dialog with size 20.
    ''' </summary>
    Private Shared Sub ChooseSize20(ByVal dialog As Form)
        ' The size list is told apart from the dialog's other list boxes by offering "72". "20"
        ' must also be among its items, or First throws.
        Dim lstSizes As ListBox = Window.All(Of ListBox)(dialog).First(Function(l) l.Items.Cast(Of Object)().Any(Function(i) i.ToString() = "72"))

        lstSizes.SelectedItem = lstSizes.Items.Cast(Of Object)().First(Function(i) i.ToString() = "20")
        Window.Press(dialog, "OK")
    End Sub

    ''' <summary>
    ''' Answers a colour dialog by clicking the swatch of that colour.
    ''' </summary>
    Private Shared Function ChooseColour(ByVal colour As Color) As Action(Of Form)
        Return Sub(dialog)
                   Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
                   ' The swatches aren't buttons and show their colour only through a non-public
                   ' InternalColor property. So they are found by type name and matched by ARGB,
                   ' because a named colour and one built from the same ARGB don't compare Equal.
                   Dim swatch As Control = Window.All(Of Control)(dialog).First(
                       Function(c) c.GetType().Name = "SmallColorControl" AndAlso CType(c.GetType().GetProperty("InternalColor", flags).GetValue(c, Nothing), Color).ToArgb() = colour.ToArgb())
                   ' OnClick is protected on Control, so reflection raises the click that selects
                   ' the swatch before OK confirms it.
                   GetType(Control).GetMethod("OnClick", flags).Invoke(swatch, {EventArgs.Empty})
                   Window.Press(dialog, "OK")
               End Sub
    End Function

    ''' <summary>
    ''' Sets the value of one group (GDV, DCV, DRV or FV) in that back colour, at the index its boxes hold.
    ''' </summary>
    Private Shared Sub SetValue(ByVal w As Window, ByVal prefix As String, ByVal backcolor As Color)
        ' The prefix itself becomes the value's text, drawn in black. The tests then look only for
        ' the back colour among a cell's pixels.
        w.Style("txt" & prefix & "Value", prefix, backcolor, Color.Black)
        w.Click("cmd" & prefix & "Set")
    End Sub

    Private Shared Sub SetField(ByVal w As Window, ByVal column As Int32, ByVal row As Int32, ByVal backcolor As Color)
        w.Type("txtFVPosX", column.ToString())
        w.Type("txtFVPosY", row.ToString())
        SetValue(w, "FV", backcolor)
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub AddColumnMakesTheFirstCellThenColumnsAtTheRight(ByVal windowType As Type)
        ' Each window is disposed at the end, so every case starts from a new, empty table.
        Using w As New Window(windowType)
            ' On an empty table the first column click must also create row 0, giving (0, 0)
            ' rather than a column with no rows.
            w.Click("cmdAddColumn")
            Assert.Equal({0, 0}, {w.Table.MaxColumn, w.Table.MaxRow})
            w.Click("cmdAddColumn")
            Assert.Equal({1, 0}, {w.Table.MaxColumn, w.Table.MaxRow})
            Using bmpTable As Bitmap = w.Screen()
                Dim grid As Int32 = w.Table.GridColor.ToArgb()
                ' Cells are 50×30, so with two columns the right border lies at x = 100, the
                ' bottom of row 0 at y = 30 and its top at y = 0. The probes at x = 150 and y = 45
                ' lie past the table and below its only row.
                Assert.Equal({grid, grid, grid}, {bmpTable.GetPixel(100, 15).ToArgb(), bmpTable.GetPixel(75, 30).ToArgb(), bmpTable.GetPixel(75, 0).ToArgb()})
                Assert.NotEqual(grid, bmpTable.GetPixel(150, 15).ToArgb())
                Assert.NotEqual(grid, bmpTable.GetPixel(100, 45).ToArgb())
            End Using
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub AddRowMakesTheFirstCellThenRowsAtTheBottom(ByVal windowType As Type)
        Using w As New Window(windowType)
            w.Click("cmdAddRow")
            Assert.Equal({0, 0}, {w.Table.MaxColumn, w.Table.MaxRow})
            w.Click("cmdAddRow")
            Assert.Equal({0, 1}, {w.Table.MaxColumn, w.Table.MaxRow})
            Using bmpTable As Bitmap = w.Screen()
                Dim grid As Int32 = w.Table.GridColor.ToArgb()
                ' With two rows of 30 the bottom border is at y = 60 and column 0's right edge at
                ' x = 50. The probes at y = 90 and x = 100 lie outside the table.
                Assert.Equal({grid, grid}, {bmpTable.GetPixel(25, 60).ToArgb(), bmpTable.GetPixel(50, 45).ToArgb()})
                Assert.NotEqual(grid, bmpTable.GetPixel(25, 90).ToArgb())
                Assert.NotEqual(grid, bmpTable.GetPixel(100, 45).ToArgb())
            End Using
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub RemoveColumnDropsTheLastColumnWithItsValues(ByVal windowType As Type)
        Using w As New Window(windowType)
            w.Grow(2, 1)
            SetField(w, 1, 0, Color.Red)
            ' The red value at (1, 0) must go with its column. After a new column 1 is added, that
            ' cell shows only the table's back colour, not the old red.
            w.Click("cmdRemoveColumn")
            Assert.Equal({0, 0}, {w.Table.MaxColumn, w.Table.MaxRow})
            w.Click("cmdAddColumn")
            Assert.Equal({w.Table.BackColor.ToArgb()}, w.Cell(1, 0))
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub RemoveRowDropsTheLastRowAndTheOnlyRowEmptiesTheTable(ByVal windowType As Type)
        Using w As New Window(windowType)
            w.Grow(2, 2)
            w.Click("cmdRemoveRow")
            Assert.Equal({1, 0}, {w.Table.MaxColumn, w.Table.MaxRow})
            ' Removing the only remaining row clears the columns too, so both maxima drop to -1
            ' although column 1 was never removed.
            w.Click("cmdRemoveRow")
            Assert.Equal({-1, -1}, {w.Table.MaxColumn, w.Table.MaxRow})
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub StyleButtonsShowTheDialogsChoiceInTheValueBox(ByVal windowType As Type)
        Using w As New Window(windowType)
            For Each prefix As String In Prefixes
                Dim txtValue As TextBox = w.Find(Of TextBox)("txt" & prefix & "Value")

                ' The order is font, then back colour, then text colour. The final Cancel checks
                ' that a dismissed colour dialog leaves the earlier yellow in place.
                w.Click("cmd" & prefix & "Font", AddressOf ChooseSize20)
                w.Click("cmd" & prefix & "Backcolor", ChooseColour(Color.Yellow))
                w.Click("cmd" & prefix & "Textcolor", ChooseColour(Color.Red))
                w.Click("cmd" & prefix & "Backcolor", Sub(dialog) Window.Press(dialog, "Cancel"))
                Assert.Equal(20, txtValue.Font.Size)
                Assert.Equal({Color.Yellow.ToArgb(), Color.Red.ToArgb()}, {txtValue.BackColor.ToArgb(), txtValue.ForeColor.ToArgb()})
            Next
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub GlobalDefaultValueShowsInEveryCellUntilUnset(ByVal windowType As Type)
        Using w As New Window(windowType)
            w.Grow(2, 2)
            ' "WW" in a bold 14-point font draws enough blue pixels that both the back colour and
            ' the text colour turn up among the cell's pixels.
            w.Style("txtGDVValue", "WW", Color.Yellow, Color.Blue)
            w.Click("cmdGDVSet")
            For Each cell As Point In {New Point(0, 0), New Point(1, 1)}
                ' Cells (0, 0) and (1, 1) share no column or row, so only a default that reaches
                ' every cell can colour both.
                Assert.Equal({Color.Yellow.ToArgb(), Color.Blue.ToArgb()}, w.Cell(cell.X, cell.Y).Intersect({Color.Yellow.ToArgb(), Color.Blue.ToArgb()}))
            Next
            w.Click("cmdGDVUnset")
            ' Unset brings the cell back to showing nothing but the table's back colour.
            Assert.Equal({w.Table.BackColor.ToArgb()}, w.Cell(1, 1))
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub DefaultColumnValueShowsInItsColumnOverTheGlobalDefault(ByVal windowType As Type)
        Using w As New Window(windowType)
            w.Grow(2, 2)
            SetValue(w, "GDV", Color.Yellow)
            ' Only column 1 gets the lime default. Column 0, with no default of its own, still
            ' falls through to the global yellow.
            w.Type("txtDCVPosX", "1")
            SetValue(w, "DCV", Color.Lime)
            Assert.Contains(Color.Lime.ToArgb(), w.Cell(1, 1))
            Assert.Contains(Color.Yellow.ToArgb(), w.Cell(0, 1))
            w.Click("cmdDCVUnset")
            ' After Unset the column default is empty again, so cell (1, 1) falls back to the
            ' global yellow.
            Assert.Contains(Color.Yellow.ToArgb(), w.Cell(1, 1))
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub DefaultRowValueShowsInItsRowOverTheGlobalDefault(ByVal windowType As Type)
        Using w As New Window(windowType)
            w.Grow(2, 2)
            SetValue(w, "GDV", Color.Yellow)
            ' The same check for rows: only row 1 turns cyan, and row 0 keeps yellow.
            w.Type("txtDRVPosY", "1")
            SetValue(w, "DRV", Color.Cyan)
            Assert.Contains(Color.Cyan.ToArgb(), w.Cell(1, 1))
            Assert.Contains(Color.Yellow.ToArgb(), w.Cell(1, 0))
            w.Click("cmdDRVUnset")
            Assert.Contains(Color.Yellow.ToArgb(), w.Cell(1, 1))
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub PriorityButtonsChooseBetweenColumnAndRowDefault(ByVal windowType As Type)
        Using w As New Window(windowType)
            Dim optPreferColumn As RadioButton = w.Find(Of RadioButton)("optPreferColumn")
            Dim optPreferRow As RadioButton = w.Find(Of RadioButton)("optPreferRow")

            w.Grow(1, 1)
            ' Both defaults land on the single cell (0, 0), so only the priority decides which one
            ' shows. The window starts out preferring the column.
            SetValue(w, "DCV", Color.Lime)
            SetValue(w, "DRV", Color.Cyan)
            Assert.Contains(Color.Lime.ToArgb(), w.Cell(0, 0))
            ' Preferring the row swaps the column and row defaults in the lookup order, so cyan
            ' now wins. The radio buttons must also stay exclusive.
            w.Click("optPreferRow")
            Assert.Contains(Color.Cyan.ToArgb(), w.Cell(0, 0))
            Assert.False(optPreferColumn.Checked)
            w.Click("optPreferColumn")
            Assert.Contains(Color.Lime.ToArgb(), w.Cell(0, 0))
            Assert.False(optPreferRow.Checked)
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub FieldValueShowsInItsCellOverEveryDefault(ByVal windowType As Type)
        Using w As New Window(windowType)
            w.Grow(2, 2)
            SetValue(w, "GDV", Color.Yellow)
            w.Type("txtDCVPosX", "1")
            SetValue(w, "DCV", Color.Lime)
            w.Type("txtDRVPosY", "1")
            SetValue(w, "DRV", Color.Cyan)
            ' Trace: (1, 1) has its own red. (1, 0) has no value and row 0 has no default, so its
            ' column's lime beats the global yellow.
            SetField(w, 1, 1, Color.Red)
            Assert.Contains(Color.Red.ToArgb(), w.Cell(1, 1))
            Assert.Contains(Color.Lime.ToArgb(), w.Cell(1, 0))
            w.Click("cmdFVUnset")
            ' Without its own value, (1, 1) has both the lime column default and the cyan row
            ' default. The window's column preference picks lime.
            Assert.Contains(Color.Lime.ToArgb(), w.Cell(1, 1))
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub PrintTableGoesOnPageAfterPageAndAgainFromTheFirstCell(ByVal windowType As Type)
        Using w As New Window(windowType)
            ' The PrintDocument isn't among the form's controls, so it is fetched by reflection
            ' through Member.
            Dim document As Printing.PrintDocument = CType(w.Member("PrintDocument"), Printing.PrintDocument)
            Dim rctBounds As Rectangle

            w.Grow(20, 40)
            SetField(w, 0, 0, Color.Yellow)
            SetField(w, 19, 39, Color.Red)
            ' The handler records the margin bounds of each printed page. It stays empty if no
            ' page is printed.
            AddHandler document.PrintPage, Sub(sender, e) rctBounds = e.MarginBounds
            ' A preview controller renders the pages to images instead of sending them to a
            ' printer.
            document.PrintController = New Printing.PreviewPrintController
            ' Cancelling the print dialog must print no page at all.
            w.Click("cmdPrintTable", Sub(dialog) Window.Press(dialog, "Cancel"))
            Assert.True(rctBounds.IsEmpty)
            ' Printing twice checks that the second run starts again at cell (0, 0) instead of
            ' going on from where the first run ended.
            For intPrint As Int32 = 1 To 2
                Dim preview As New Printing.PreviewPrintController
                document.PrintController = preview
                ' The click must open two dialogs, each answered OK. Click fails if an answer is
                ' left unused.
                w.Click("cmdPrintTable", Sub(dialog) Window.Press(dialog, "OK"), Sub(dialog) Window.Press(dialog, "OK"))

                ' Pages hold whole cells only. For example, margin bounds of 650×900 give 650 \ 50
                ' = 13 columns and 900 \ 30 = 30 rows per page.
                Dim columnsPerPage As Int32 = rctBounds.Width \ Window.FIELD_WIDTH
                Dim rowsPerPage As Int32 = rctBounds.Height \ Window.FIELD_HEIGHT
                Dim pages As Printing.PreviewPageInfo() = preview.GetPreviewPageInfo()
                Dim bmpFirst As Bitmap = CType(pages.First().Image, Bitmap)
                Dim bmpLast As Bitmap = CType(pages.Last().Image, Bitmap)

                ' Pages go across before down, so 20 columns and 40 rows at 13 by 30 per page need
                ' 2 × 2 = 4 pages.
                Assert.Equal(CInt(Math.Ceiling(20 / columnsPerPage) * Math.Ceiling(40 / rowsPerPage)), pages.Length)
                Assert.Equal(Color.Yellow.ToArgb(), bmpFirst.GetPixel(rctBounds.Left + 45, rctBounds.Top + 25).ToArgb())
                ' On the last page the red cell sits at column 19 Mod 13 = 6 and row 39 Mod 30 =
                ' 9, i.e. 345 and 295 pixels past the margin's corner. The +45/+25 offsets keep
                ' the probe near the cell's bottom-right, away from its text at the top-left.
                Assert.Equal(Color.Red.ToArgb(), bmpLast.GetPixel(rctBounds.Left + (19 Mod columnsPerPage) * Window.FIELD_WIDTH + 45, rctBounds.Top + (39 Mod rowsPerPage) * Window.FIELD_HEIGHT + 25).ToArgb())
            Next
        End Using
    End Sub
    Private Shared Function SaveAs(ByVal fileName As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The save dialog's editable (DropDown) combo box takes the file name, and
                   ' pressing Save closes the dialog.
                   Window.All(Of ComboBox)(dialog).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   Window.Press(dialog, "Save")
               End Sub
    End Function

    <Theory, MemberData(NameOf(Windows))>
    Public Sub SaveTableWritesTheTableAsAnImage(ByVal windowType As Type)
        Using w As New Window(windowType)
            Dim fileName As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".png")

            w.Grow(3, 2)
            SetField(w, 2, 1, Color.Red)
            w.Click("cmdSaveTable", SaveAs(fileName))
            Using bmpSaved As New Bitmap(fileName), bmpScreen As Bitmap = w.Screen()
                Assert.Equal(ImageFormat.Png.Guid, bmpSaved.RawFormat.Guid)
                ' The image holds the cells plus one pixel for the far grid lines: 3 × 50 + 1 by 2
                ' × 30 + 1.
                Assert.Equal(New Size(151, 61), bmpSaved.Size)
                ' The points cover the inside of red cell (2, 1), a grid line, the bottom-right
                ' grid corner and the inside of cell (0, 0). Each must match the screen.
                For Each pixel As Point In {New Point(145, 55), New Point(50, 15), New Point(150, 60), New Point(45, 25)}
                    Assert.Equal(bmpScreen.GetPixel(pixel.X, pixel.Y), bmpSaved.GetPixel(pixel.X, pixel.Y))
                Next
            End Using
            ' The file is deleted only after the Bitmap is disposed, since a Bitmap loaded from a
            ' file keeps that file open.
            IO.File.Delete(fileName)
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub SaveTableTakesTheFormatFromTheExtensionElseBmp(ByVal windowType As Type)
        ' An extension outside the list, such as .dat, is expected to be saved as Bmp.
        Dim formats As New Dictionary(Of String, ImageFormat) From {
            {".bmp", ImageFormat.Bmp}, {".gif", ImageFormat.Gif}, {".jpeg", ImageFormat.Jpeg}, {".jpg", ImageFormat.Jpeg},
            {".tiff", ImageFormat.Tiff}, {".tif", ImageFormat.Tiff}, {".dat", ImageFormat.Bmp}}

        Using w As New Window(windowType)
            For Each format As KeyValuePair(Of String, ImageFormat) In formats
                Dim fileName As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & format.Key)

                ' The table stays empty, so each save gives a 1×1 image, whatever the format.
                w.Click("cmdSaveTable", SaveAs(fileName))
                Using bmpSaved As New Bitmap(fileName)
                    Assert.Equal(format.Value.Guid, bmpSaved.RawFormat.Guid)
                    Assert.Equal(New Size(1, 1), bmpSaved.Size)
                End Using
                IO.File.Delete(fileName)
            Next
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub ButtonsOnAnEmptyTableSayThereIsNothingThere(ByVal windowType As Type)
        Using w As New Window(windowType)
            ' Click returns the texts of the message boxes, so each button must show exactly one
            ' box with that text.
            Assert.Equal({"No column to remove."}, w.Click("cmdRemoveColumn"))
            Assert.Equal({"No row to remove."}, w.Click("cmdRemoveRow"))
            Assert.Equal({"Column with this column ID doesn't exist."}, w.Click("cmdDCVSet"))
            Assert.Equal({"Row with this row ID doesn't exist."}, w.Click("cmdDRVSet"))
            Assert.Equal({"Field with this column and row ID doesn't exist."}, w.Click("cmdFVSet"))
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub ValueButtonsRejectTextThatIsNoNumber(ByVal windowType As Type)
        Using w As New Window(windowType)
            w.Grow(1, 1)
            ' Text that is no number and empty text are both rejected, for Set and Unset alike.
            w.Type("txtDCVPosX", "x")
            w.Type("txtDRVPosY", "")
            For Each button As String In {"cmdDCVSet", "cmdDCVUnset"}
                Assert.Equal({"Invalid column."}, w.Click(button))
            Next
            For Each button As String In {"cmdDRVSet", "cmdDRVUnset"}
                Assert.Equal({"Invalid row."}, w.Click(button))
            Next
            ' Both boxes are read even when the column is already past the table.
            w.Type("txtFVPosX", "5")
            w.Type("txtFVPosY", "y")
            For Each button As String In {"cmdFVSet", "cmdFVUnset"}
                Assert.Equal({"Invalid column or row ID."}, w.Click(button))
            Next
        End Using
    End Sub

    <Theory, MemberData(NameOf(Windows))>
    Public Sub ValueButtonsRejectAnIndexPastTheTable(ByVal windowType As Type)
        Using w As New Window(windowType)
            w.Grow(1, 1)
            ' Index 1 is one past the 1×1 table, so Set and Unset must both fail with the range
            ' message rather than the number message.
            w.Type("txtDCVPosX", "1")
            w.Type("txtDRVPosY", "1")
            w.Type("txtFVPosY", "1")
            For Each button As String In {"cmdDCVSet", "cmdDCVUnset"}
                Assert.Equal({"Column with this column ID doesn't exist."}, w.Click(button))
            Next
            For Each button As String In {"cmdDRVSet", "cmdDRVUnset"}
                Assert.Equal({"Row with this row ID doesn't exist."}, w.Click(button))
            Next
            w.Style("txtFVValue", "F", Color.Red, Color.Black)
            For Each button As String In {"cmdFVSet", "cmdFVUnset"}
                Assert.Equal({"Field with this column and row ID doesn't exist."}, w.Click(button))
            Next
            ' The rejected red value must not have reached any cell, so (0, 0) still shows only
            ' the back colour.
            Assert.Equal({w.Table.BackColor.ToArgb()}, w.Cell(0, 0))
        End Using
    End Sub
End Class
