' Drives a demo form for a user table control named ustExample. Buttons grow or shrink the grid,
' and three groups of controls build a global, per-column or per-row default cell, plus one
' individual cell value, from a preview text box whose font, colors and text are picked through
' dialogs. Each Set handler checks the typed column or row index against MaxColumn and MaxRow
' before writing, and each Unset handler assigns Nothing at the same place. Printing goes through
' PrintDocument, whose BeginPrint and PrintPage handlers share two position fields with the
' table's printTable method, and saving writes the table as an image whose format follows the file
' extension.
Imports System.Drawing.Printing

Namespace ExampleForUsingUserTable
''' <summary>
''' Besides the dialogs and controls, the form itself keeps only the two print position fields and
''' the size constants; every other value is read from or written to ustExample.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Size given to each new column, and the width of the first cell when the table is empty;
    ''' FIELD_HEIGHT plays the same role for rows.
    ''' </summary>
    Private Const FIELD_WIDTH As Int32 = 50
    Private Const FIELD_HEIGHT As Int32 = 30
    ''' <summary>
    ''' Print positions shared across the pages of one job: BeginPrint zeroes both, and PrintPage
    ''' hands them to printTable on every page.
    ''' </summary>
    Private intPrintPosX As Int32 = 0
    Private intPrintPosY As Int32 = 0

    Private Sub cmdAddColumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddColumn.Click
        ' A MaxColumn of -1 is treated as an empty table, in which case a single FIELD_WIDTH by
        ' FIELD_HEIGHT cell is created through addFirstCell instead of a column.
        If Me.ustExample.MaxColumn > -1 Then
            Me.ustExample.addColumn(FIELD_WIDTH)
        Else
            Me.ustExample.addFirstCell(FIELD_WIDTH, FIELD_HEIGHT)
        End If
    End Sub

    Private Sub cmdAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRow.Click
        ' Same empty-table test on rows; on an empty table both add buttons end in the same
        ' addFirstCell call, so either one creates the first cell.
        If Me.ustExample.MaxRow > -1 Then
            Me.ustExample.addRow(FIELD_HEIGHT)
        Else
            ustExample.addFirstCell(FIELD_WIDTH, FIELD_HEIGHT)
        End If
    End Sub

    Private Sub cmdRemoveColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveColumn.Click
        ' Keeps removeColumn from being called while MaxColumn is -1; the user gets a message
        ' instead, and the row button below does the same with MaxRow.
        If Me.ustExample.MaxColumn > -1 Then
            Me.ustExample.removeColumn()
        Else
            MessageBox.Show("No column to remove.")
        End If
    End Sub

    Private Sub cmdRemoveRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveRow.Click
        If Me.ustExample.MaxRow > -1 Then
            Me.ustExample.removeRow()
        Else
            MessageBox.Show("No row to remove.")
        End If
    End Sub

    ''' <summary>
    ''' The font, back color and text color buttons in each group only style the preview text box;
    ''' nothing reaches the table until the matching Set button copies those properties into a
    ''' field. Cancelling a dialog leaves the box unchanged.
    ''' </summary>
    Private Sub cmdGDVFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGDVFont.Click
        Dim fdShow As FontDialog = New FontDialog

        If fdShow.ShowDialog = DialogResult.OK Then
            Me.txtGDVValue.Font = fdShow.Font
        End If
    End Sub

    Private Sub cmdGDVBackcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGDVBackcolor.Click
        Dim cdShow As ColorDialog = New ColorDialog

        If cdShow.ShowDialog = DialogResult.OK Then
            Me.txtGDVValue.BackColor = cdShow.Color
        End If
    End Sub

    Private Sub cmdGDVTextcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGDVTextcolor.Click
        Dim cdShow As ColorDialog = New ColorDialog

        If cdShow.ShowDialog = DialogResult.OK Then
            Me.txtGDVValue.ForeColor = cdShow.Color
        End If
    End Sub

    Private Sub cmdGDVSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGDVSet.Click
        Dim udtField As ABTools.UserControls.UserTable.structField

        ' Reads the current global default, overwrites its back color, text color, font and text
        ' with those of txtGDVValue, and assigns the whole field back through GlobalDefaultValue
        ' so the control receives the change.
        udtField = ustExample.GlobalDefaultValue
        udtField.Backcolor = Me.txtGDVValue.BackColor
        udtField.Text.Color = Me.txtGDVValue.ForeColor
        udtField.Text.Font = Me.txtGDVValue.Font
        udtField.Text.Text = Me.txtGDVValue.Text
        ustExample.GlobalDefaultValue = udtField
    End Sub

    Private Sub cmdGDVUnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGDVUnset.Click
        ' Assigns Nothing to GlobalDefaultValue in place of a built field.
        ustExample.GlobalDefaultValue = Nothing
    End Sub

    Private Sub cmdDCVFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDCVFont.Click
        Dim fdShow As FontDialog = New FontDialog

        If fdShow.ShowDialog = DialogResult.OK Then
            Me.txtDCVValue.Font = fdShow.Font
        End If
    End Sub

    Private Sub cmdDCVBackcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDCVBackcolor.Click
        Dim cdShow As ColorDialog = New ColorDialog

        If cdShow.ShowDialog = DialogResult.OK Then
            Me.txtDCVValue.BackColor = cdShow.Color
        End If
    End Sub

    Private Sub cmdDCVTextcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDCVTextcolor.Click
        Dim cdShow As ColorDialog = New ColorDialog

        If cdShow.ShowDialog = DialogResult.OK Then
            Me.txtDCVValue.ForeColor = cdShow.Color
        End If
    End Sub

    Private Sub cmdDCVSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDCVSet.Click
        Dim udtField As ABTools.UserControls.UserTable.structField

        Try
            ' Validates the column index before use: with MaxColumn 4, "5" and "-1" both show the
            ' existence message, while text such as "abc" makes CInt throw InvalidCastException
            ' and shows "Invalid column."; either way the handler exits before touching the table.
            If CInt(txtDCVPosX.Text) > ustExample.MaxColumn Or CInt(txtDCVPosX.Text) < 0 Then

                MessageBox.Show("Column with this column ID doesn't exist.")
                Exit Sub

            End If
        Catch ex As InvalidCastException

            MessageBox.Show("Invalid column.")
            Exit Sub

        End Try

        ' Same read, modify and write as the global default, keyed by column; the text is
        ' converted again with CInt because the checked number was not kept.
        udtField = ustExample.DefaultColumnValue(CInt(txtDCVPosX.Text))
        udtField.Backcolor = Me.txtDCVValue.BackColor
        udtField.Text.Color = Me.txtDCVValue.ForeColor
        udtField.Text.Font = Me.txtDCVValue.Font
        udtField.Text.Text = Me.txtDCVValue.Text
        ustExample.DefaultColumnValue(CInt(txtDCVPosX.Text)) = udtField
    End Sub

    Private Sub cmdDCVUnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDCVUnset.Click
        Try
            If CInt(txtDCVPosX.Text) > ustExample.MaxColumn Or CInt(txtDCVPosX.Text) < 0 Then

                MessageBox.Show("Column with this column ID doesn't exist.")
                Exit Sub

            End If
        Catch ex As InvalidCastException

            MessageBox.Show("Invalid column.")
            Exit Sub

        End Try

        ' Uses the same checked column index and assigns Nothing to that column's default.
        ustExample.DefaultColumnValue(CInt(txtDCVPosX.Text)) = Nothing
    End Sub

    Private Sub optPreferColumn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPreferColumn.CheckedChanged
        ' Choosing this option makes column defaults take precedence, and the row option is
        ' cleared explicitly so only one priority shows as chosen; the row handler mirrors this.
        ' When the box is unchecked the handler still runs, but with Checked False the If does
        ' nothing.
        If optPreferColumn.Checked Then

            Me.ustExample.DefaultValuePriority = ABTools.UserControls.UserTable.enumDefaultValuePriority.PreferColumn
            optPreferRow.Checked = False

        End If
    End Sub

    Private Sub cmdDRVFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDRVFont.Click
        Dim fdShow As FontDialog = New FontDialog

        If fdShow.ShowDialog = DialogResult.OK Then
            Me.txtDRVValue.Font = fdShow.Font
        End If
    End Sub

    Private Sub cmdDRVBackcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDRVBackcolor.Click
        Dim cdShow As ColorDialog = New ColorDialog

        If cdShow.ShowDialog = DialogResult.OK Then
            Me.txtDRVValue.BackColor = cdShow.Color
        End If
    End Sub

    Private Sub cmdDRVTextcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDRVTextcolor.Click
        Dim cdShow As ColorDialog = New ColorDialog

        If cdShow.ShowDialog = DialogResult.OK Then
            Me.txtDRVValue.ForeColor = cdShow.Color
        End If
    End Sub

    Private Sub cmdDRVSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDRVSet.Click
        Dim udtField As ABTools.UserControls.UserTable.structField

        Try
            ' Row indices are checked like columns, against MaxRow instead of MaxColumn.
            If CInt(txtDRVPosY.Text) > ustExample.MaxRow Or CInt(txtDRVPosY.Text) < 0 Then

                MessageBox.Show("Row with this row ID doesn't exist.")

                Exit Sub

            End If
        Catch exp As InvalidCastException

            MessageBox.Show("Invalid row.")

            Exit Sub

        End Try

        ' Read, modify and write of the row default at the checked index.
        udtField = ustExample.DefaultRowValue(CInt(txtDRVPosY.Text))
        udtField.Backcolor = Me.txtDRVValue.BackColor
        udtField.Text.Color = Me.txtDRVValue.ForeColor
        udtField.Text.Font = Me.txtDRVValue.Font
        udtField.Text.Text = Me.txtDRVValue.Text
        ustExample.DefaultRowValue(CInt(txtDRVPosY.Text)) = udtField
    End Sub

    Private Sub cmdDRVUnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDRVUnset.Click
        Try
            If CInt(txtDRVPosY.Text) > ustExample.MaxRow Or CInt(txtDRVPosY.Text) < 0 Then

                MessageBox.Show("Row with this row ID doesn't exist.")

                Exit Sub

            End If
        Catch exp As InvalidCastException

            MessageBox.Show("Invalid row.")

            Exit Sub

        End Try

        ustExample.DefaultRowValue(CInt(txtDRVPosY.Text)) = Nothing
    End Sub

    Private Sub optPreferRow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPreferRow.CheckedChanged
        If optPreferRow.Checked Then

            Me.ustExample.DefaultValuePriority = ABTools.UserControls.UserTable.enumDefaultValuePriority.PreferRow
            optPreferColumn.Checked = False

        End If
    End Sub

    Private Sub cmdFVFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFVFont.Click
        Dim fdShow As FontDialog = New FontDialog

        If fdShow.ShowDialog = DialogResult.OK Then
            Me.txtFVValue.Font = fdShow.Font
        End If
    End Sub

    Private Sub cmdFVBackcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFVBackcolor.Click
        Dim cdShow As ColorDialog = New ColorDialog

        If cdShow.ShowDialog = DialogResult.OK Then
            Me.txtFVValue.BackColor = cdShow.Color
        End If
    End Sub

    Private Sub cmdFVTextcolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFVTextcolor.Click
        Dim cdShow As ColorDialog = New ColorDialog

        If cdShow.ShowDialog = DialogResult.OK Then
            Me.txtFVValue.ForeColor = cdShow.Color
        End If
    End Sub

    Private Sub cmdFVSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFVSet.Click
        Dim udtField As ABTools.UserControls.UserTable.structField

        Try
            ' Both coordinates must lie in range: with MaxColumn 3 and MaxRow 2, (3, 2) passes
            ' while (4, 0) or (0, -1) shows the message; non-numeric text in either box shows the
            ' invalid-ID message.
            If CInt(txtFVPosX.Text) > ustExample.MaxColumn Or CInt(txtFVPosY.Text) > ustExample.MaxRow Or CInt(txtFVPosX.Text) < 0 Or CInt(txtFVPosY.Text) < 0 Then

                MessageBox.Show("Field with this column and row ID doesn't exist.")

                Exit Sub

            End If
        Catch exp As InvalidCastException

            MessageBox.Show("Invalid column or row ID.")
            Exit Sub

        End Try

        ' Unlike the default setters, the cell value starts from a New field instead of the
        ' existing value, so any member of the field not set below keeps its default rather than
        ' the cell's previous content.
        udtField = New ABTools.UserControls.UserTable.structField
        udtField.Backcolor = Me.txtFVValue.BackColor
        udtField.Text.Color = Me.txtFVValue.ForeColor
        udtField.Text.Font = Me.txtFVValue.Font
        udtField.Text.Text = Me.txtFVValue.Text
        ' Value takes the column index first, then the row.
        ustExample.Value(CInt(txtFVPosX.Text), CInt(txtFVPosY.Text)) = udtField
    End Sub

    Private Sub cmdFVUnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFVUnset.Click
        Try
            If CInt(txtFVPosX.Text) > ustExample.MaxColumn Or CInt(txtFVPosY.Text) > ustExample.MaxRow Or CInt(txtFVPosX.Text) < 0 Or CInt(txtFVPosY.Text) < 0 Then

                MessageBox.Show("Field with this column and row ID doesn't exist.")

                Exit Sub

            End If
        Catch exp As InvalidCastException

            MessageBox.Show("Invalid column or row ID.")
            Exit Sub

        End Try

        ustExample.Value(CInt(txtFVPosX.Text), CInt(txtFVPosY.Text)) = Nothing
    End Sub

    Private Sub cmdPrintTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTable.Click
        ' Both dialogs are bound to the same PrintDocument, so the chosen printer and page
        ' settings land on the document that Print uses; cancelling either dialog prints nothing.
        Me.PrintDialog.Document = Me.PrintDocument
        Me.PageSetupDialog.Document = Me.PrintDocument

        If PrintDialog.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        If PageSetupDialog.ShowDialog = DialogResult.OK Then
            Me.PrintDocument.Print()
        End If
    End Sub

    Private Sub PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.BeginPrint
        ' Runs at the start of each print job, so every job starts printTable from position 0, 0
        ' whatever values an earlier job left.
        Me.intPrintPosX = 0
        Me.intPrintPosY = 0
    End Sub

    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        ' printTable draws into the page's margin rectangle starting from the shared positions,
        ' and its Boolean result sets HasMorePages, so the framework raises PrintPage again until
        ' it returns False.
        e.HasMorePages = ustExample.printTable(e.Graphics, e.MarginBounds, intPrintPosX, intPrintPosY)
    End Sub

    Private Sub cmdSaveTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveTable.Click
        Dim sfShow As SaveFileDialog = New SaveFileDialog
        Dim enumImageFormat As System.Drawing.Imaging.ImageFormat
        Dim strExt As String

        ' The filter offers five image formats; AddExtension lets the dialog append an extension
        ' when the user types a bare name.
        sfShow.Filter = "BMP images (*.bmp)|*.bmp|GIF images (*.gif)|*.gif" & _
            "|JPEG images (*.jpeg;*.jpg)|*.jpeg;*.jpg|PNG images (*.png)|*.png" & _
            "|TIFF images (*.tiff;*.tif)|*.tiff;*.tif"
        sfShow.AddExtension = True

        If sfShow.ShowDialog = DialogResult.OK Then

            ' GetExtension returns the extension with its leading dot, for example ".png", which
            ' is the form compared below, in lower case.
            strExt = System.IO.Path.GetExtension(sfShow.FileName).ToLowerInvariant()

            ' Maps the lowered extension to an image format, so "Table.JPG" becomes ".jpg" and is
            ' saved as JPEG.
            If strExt = ".bmp" Then
                enumImageFormat = Drawing.Imaging.ImageFormat.Bmp
            ElseIf strExt = ".gif" Then
                enumImageFormat = Drawing.Imaging.ImageFormat.Gif
            ElseIf strExt = ".jpeg" OrElse strExt = ".jpg" Then
                enumImageFormat = Drawing.Imaging.ImageFormat.Jpeg
            ElseIf strExt = ".png" Then
                enumImageFormat = Drawing.Imaging.ImageFormat.Png
            ElseIf strExt = ".tiff" OrElse strExt = ".tif" Then
                enumImageFormat = Drawing.Imaging.ImageFormat.Tiff
            Else
                ' Any other extension, such as ".txt", falls back to BMP data written under the
                ' name the user gave.
                enumImageFormat = Drawing.Imaging.ImageFormat.Bmp
            End If

            ' The chosen name and format reach saveTable only after the dialog returns OK;
            ' cancelling saves nothing.
            ustExample.saveTable(sfShow.FileName, enumImageFormat)
        End If
    End Sub

    Private Sub PrintDocument_PrintPage_1(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage

    End Sub
End Class
End Namespace
