Namespace ExampleForUsingUserTable
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdFVSet = New System.Windows.Forms.Button
        Me.cmdFVTextcolor = New System.Windows.Forms.Button
        Me.cmdFVBackcolor = New System.Windows.Forms.Button
        Me.txtFVPosY = New System.Windows.Forms.TextBox
        Me.txtFVPosX = New System.Windows.Forms.TextBox
        Me.txtFVValue = New System.Windows.Forms.TextBox
        Me.cmdRemoveColumn = New System.Windows.Forms.Button
        Me.cmdRemoveRow = New System.Windows.Forms.Button
        Me.ustExample = New ABTools.UserControls.UserTable
        Me.cmdAddColumn = New System.Windows.Forms.Button
        Me.cmdAddRow = New System.Windows.Forms.Button
        Me.grpFV = New System.Windows.Forms.GroupBox
        Me.cmdFVUnset = New System.Windows.Forms.Button
        Me.cmdFVFont = New System.Windows.Forms.Button
        Me.lblFVPosY = New System.Windows.Forms.Label
        Me.lblFVPosX = New System.Windows.Forms.Label
        Me.grpGDV = New System.Windows.Forms.GroupBox
        Me.cmdGDVUnset = New System.Windows.Forms.Button
        Me.cmdGDVFont = New System.Windows.Forms.Button
        Me.cmdGDVSet = New System.Windows.Forms.Button
        Me.cmdGDVTextcolor = New System.Windows.Forms.Button
        Me.cmdGDVBackcolor = New System.Windows.Forms.Button
        Me.txtGDVValue = New System.Windows.Forms.TextBox
        Me.grpDCV = New System.Windows.Forms.GroupBox
        Me.cmdDCVUnset = New System.Windows.Forms.Button
        Me.optPreferColumn = New System.Windows.Forms.RadioButton
        Me.cmdDCVFont = New System.Windows.Forms.Button
        Me.lblDCVPosX = New System.Windows.Forms.Label
        Me.cmdDCVSet = New System.Windows.Forms.Button
        Me.cmdDCVTextcolor = New System.Windows.Forms.Button
        Me.cmdDCVBackcolor = New System.Windows.Forms.Button
        Me.txtDCVPosX = New System.Windows.Forms.TextBox
        Me.txtDCVValue = New System.Windows.Forms.TextBox
        Me.grpDRV = New System.Windows.Forms.GroupBox
        Me.cmdDRVUnset = New System.Windows.Forms.Button
        Me.optPreferRow = New System.Windows.Forms.RadioButton
        Me.cmdDRVFont = New System.Windows.Forms.Button
        Me.lblDRVPosY = New System.Windows.Forms.Label
        Me.cmdDRVSet = New System.Windows.Forms.Button
        Me.cmdDRVTextcolor = New System.Windows.Forms.Button
        Me.cmdDRVBackcolor = New System.Windows.Forms.Button
        Me.txtDRVPosY = New System.Windows.Forms.TextBox
        Me.txtDRVValue = New System.Windows.Forms.TextBox
        Me.cmdSaveTable = New System.Windows.Forms.Button
        Me.cmdPrintTable = New System.Windows.Forms.Button
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog
        Me.grpFV.SuspendLayout()
        Me.grpGDV.SuspendLayout()
        Me.grpDCV.SuspendLayout()
        Me.grpDRV.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdFVSet
        '
        Me.cmdFVSet.Location = New System.Drawing.Point(16, 72)
        Me.cmdFVSet.Name = "cmdFVSet"
        Me.cmdFVSet.Size = New System.Drawing.Size(152, 23)
        Me.cmdFVSet.TabIndex = 25
        Me.cmdFVSet.Text = "Set field value"
        '
        'cmdFVTextcolor
        '
        Me.cmdFVTextcolor.Location = New System.Drawing.Point(192, 48)
        Me.cmdFVTextcolor.Name = "cmdFVTextcolor"
        Me.cmdFVTextcolor.Size = New System.Drawing.Size(32, 23)
        Me.cmdFVTextcolor.TabIndex = 24
        Me.cmdFVTextcolor.Text = "TC"
        '
        'cmdFVBackcolor
        '
        Me.cmdFVBackcolor.Location = New System.Drawing.Point(152, 48)
        Me.cmdFVBackcolor.Name = "cmdFVBackcolor"
        Me.cmdFVBackcolor.Size = New System.Drawing.Size(32, 23)
        Me.cmdFVBackcolor.TabIndex = 23
        Me.cmdFVBackcolor.Text = "BC"
        '
        'txtFVPosY
        '
        Me.txtFVPosY.Location = New System.Drawing.Point(184, 24)
        Me.txtFVPosY.Name = "txtFVPosY"
        Me.txtFVPosY.Size = New System.Drawing.Size(40, 20)
        Me.txtFVPosY.TabIndex = 22
        Me.txtFVPosY.Text = "0"
        '
        'txtFVPosX
        '
        Me.txtFVPosX.Location = New System.Drawing.Point(80, 24)
        Me.txtFVPosX.Name = "txtFVPosX"
        Me.txtFVPosX.Size = New System.Drawing.Size(40, 20)
        Me.txtFVPosX.TabIndex = 21
        Me.txtFVPosX.Text = "0"
        '
        'txtFVValue
        '
        Me.txtFVValue.Location = New System.Drawing.Point(16, 48)
        Me.txtFVValue.Name = "txtFVValue"
        Me.txtFVValue.Size = New System.Drawing.Size(88, 20)
        Me.txtFVValue.TabIndex = 20
        Me.txtFVValue.Text = ""
        '
        'cmdRemoveColumn
        '
        Me.cmdRemoveColumn.Location = New System.Drawing.Point(16, 48)
        Me.cmdRemoveColumn.Name = "cmdRemoveColumn"
        Me.cmdRemoveColumn.Size = New System.Drawing.Size(112, 23)
        Me.cmdRemoveColumn.TabIndex = 19
        Me.cmdRemoveColumn.Text = "Remove column"
        '
        'cmdRemoveRow
        '
        Me.cmdRemoveRow.Location = New System.Drawing.Point(144, 48)
        Me.cmdRemoveRow.Name = "cmdRemoveRow"
        Me.cmdRemoveRow.Size = New System.Drawing.Size(112, 23)
        Me.cmdRemoveRow.TabIndex = 18
        Me.cmdRemoveRow.Text = "Remove row"
        '
        'ustExample
        '
        Me.ustExample.DefaultValuePriority = ABTools.UserControls.UserTable.enumDefaultValuePriority.PreferColumn
        Me.ustExample.GridColor = System.Drawing.Color.Black
        Me.ustExample.LicenseKey = Nothing
        Me.ustExample.Location = New System.Drawing.Point(272, 40)
        Me.ustExample.Name = "ustExample"
        Me.ustExample.NoControlUpdate = False
        Me.ustExample.Size = New System.Drawing.Size(508, 453)
        Me.ustExample.TabIndex = 16
        '
        'cmdAddColumn
        '
        Me.cmdAddColumn.Location = New System.Drawing.Point(16, 16)
        Me.cmdAddColumn.Name = "cmdAddColumn"
        Me.cmdAddColumn.Size = New System.Drawing.Size(112, 23)
        Me.cmdAddColumn.TabIndex = 15
        Me.cmdAddColumn.Text = "Add column"
        '
        'cmdAddRow
        '
        Me.cmdAddRow.Location = New System.Drawing.Point(144, 16)
        Me.cmdAddRow.Name = "cmdAddRow"
        Me.cmdAddRow.Size = New System.Drawing.Size(112, 23)
        Me.cmdAddRow.TabIndex = 14
        Me.cmdAddRow.Text = "Add row"
        '
        'grpFV
        '
        Me.grpFV.Controls.Add(Me.cmdFVUnset)
        Me.grpFV.Controls.Add(Me.cmdFVFont)
        Me.grpFV.Controls.Add(Me.lblFVPosY)
        Me.grpFV.Controls.Add(Me.lblFVPosX)
        Me.grpFV.Controls.Add(Me.cmdFVSet)
        Me.grpFV.Controls.Add(Me.cmdFVTextcolor)
        Me.grpFV.Controls.Add(Me.cmdFVBackcolor)
        Me.grpFV.Controls.Add(Me.txtFVPosY)
        Me.grpFV.Controls.Add(Me.txtFVPosX)
        Me.grpFV.Controls.Add(Me.txtFVValue)
        Me.grpFV.Location = New System.Drawing.Point(16, 392)
        Me.grpFV.Name = "grpFV"
        Me.grpFV.Size = New System.Drawing.Size(240, 104)
        Me.grpFV.TabIndex = 32
        Me.grpFV.TabStop = False
        Me.grpFV.Text = "Field value"
        '
        'cmdFVUnset
        '
        Me.cmdFVUnset.Location = New System.Drawing.Point(176, 72)
        Me.cmdFVUnset.Name = "cmdFVUnset"
        Me.cmdFVUnset.Size = New System.Drawing.Size(48, 23)
        Me.cmdFVUnset.TabIndex = 37
        Me.cmdFVUnset.Text = "Unset"
        '
        'cmdFVFont
        '
        Me.cmdFVFont.Location = New System.Drawing.Point(112, 48)
        Me.cmdFVFont.Name = "cmdFVFont"
        Me.cmdFVFont.Size = New System.Drawing.Size(32, 23)
        Me.cmdFVFont.TabIndex = 36
        Me.cmdFVFont.Text = "F"
        '
        'lblFVPosY
        '
        Me.lblFVPosY.AutoSize = True
        Me.lblFVPosY.Location = New System.Drawing.Point(136, 24)
        Me.lblFVPosY.Name = "lblFVPosY"
        Me.lblFVPosY.Size = New System.Drawing.Size(48, 16)
        Me.lblFVPosY.TabIndex = 35
        Me.lblFVPosY.Text = "Row (Y):"
        '
        'lblFVPosX
        '
        Me.lblFVPosX.AutoSize = True
        Me.lblFVPosX.Location = New System.Drawing.Point(16, 24)
        Me.lblFVPosX.Name = "lblFVPosX"
        Me.lblFVPosX.Size = New System.Drawing.Size(65, 16)
        Me.lblFVPosX.TabIndex = 34
        Me.lblFVPosX.Text = "Column (X):"
        '
        'grpGDV
        '
        Me.grpGDV.Controls.Add(Me.cmdGDVUnset)
        Me.grpGDV.Controls.Add(Me.cmdGDVFont)
        Me.grpGDV.Controls.Add(Me.cmdGDVSet)
        Me.grpGDV.Controls.Add(Me.cmdGDVTextcolor)
        Me.grpGDV.Controls.Add(Me.cmdGDVBackcolor)
        Me.grpGDV.Controls.Add(Me.txtGDVValue)
        Me.grpGDV.Location = New System.Drawing.Point(16, 80)
        Me.grpGDV.Name = "grpGDV"
        Me.grpGDV.Size = New System.Drawing.Size(240, 80)
        Me.grpGDV.TabIndex = 33
        Me.grpGDV.TabStop = False
        Me.grpGDV.Text = "Global default value"
        '
        'cmdGDVUnset
        '
        Me.cmdGDVUnset.Location = New System.Drawing.Point(176, 48)
        Me.cmdGDVUnset.Name = "cmdGDVUnset"
        Me.cmdGDVUnset.Size = New System.Drawing.Size(48, 23)
        Me.cmdGDVUnset.TabIndex = 38
        Me.cmdGDVUnset.Text = "Unset"
        '
        'cmdGDVFont
        '
        Me.cmdGDVFont.Location = New System.Drawing.Point(112, 24)
        Me.cmdGDVFont.Name = "cmdGDVFont"
        Me.cmdGDVFont.Size = New System.Drawing.Size(32, 23)
        Me.cmdGDVFont.TabIndex = 37
        Me.cmdGDVFont.Text = "F"
        '
        'cmdGDVSet
        '
        Me.cmdGDVSet.Location = New System.Drawing.Point(16, 48)
        Me.cmdGDVSet.Name = "cmdGDVSet"
        Me.cmdGDVSet.Size = New System.Drawing.Size(152, 23)
        Me.cmdGDVSet.TabIndex = 25
        Me.cmdGDVSet.Text = "Set global default value"
        '
        'cmdGDVTextcolor
        '
        Me.cmdGDVTextcolor.Location = New System.Drawing.Point(192, 24)
        Me.cmdGDVTextcolor.Name = "cmdGDVTextcolor"
        Me.cmdGDVTextcolor.Size = New System.Drawing.Size(32, 23)
        Me.cmdGDVTextcolor.TabIndex = 24
        Me.cmdGDVTextcolor.Text = "TC"
        '
        'cmdGDVBackcolor
        '
        Me.cmdGDVBackcolor.Location = New System.Drawing.Point(152, 24)
        Me.cmdGDVBackcolor.Name = "cmdGDVBackcolor"
        Me.cmdGDVBackcolor.Size = New System.Drawing.Size(32, 23)
        Me.cmdGDVBackcolor.TabIndex = 23
        Me.cmdGDVBackcolor.Text = "BC"
        '
        'txtGDVValue
        '
        Me.txtGDVValue.Location = New System.Drawing.Point(16, 24)
        Me.txtGDVValue.Name = "txtGDVValue"
        Me.txtGDVValue.Size = New System.Drawing.Size(88, 20)
        Me.txtGDVValue.TabIndex = 20
        Me.txtGDVValue.Text = ""
        '
        'grpDCV
        '
        Me.grpDCV.Controls.Add(Me.cmdDCVUnset)
        Me.grpDCV.Controls.Add(Me.optPreferColumn)
        Me.grpDCV.Controls.Add(Me.cmdDCVFont)
        Me.grpDCV.Controls.Add(Me.lblDCVPosX)
        Me.grpDCV.Controls.Add(Me.cmdDCVSet)
        Me.grpDCV.Controls.Add(Me.cmdDCVTextcolor)
        Me.grpDCV.Controls.Add(Me.cmdDCVBackcolor)
        Me.grpDCV.Controls.Add(Me.txtDCVPosX)
        Me.grpDCV.Controls.Add(Me.txtDCVValue)
        Me.grpDCV.Location = New System.Drawing.Point(16, 168)
        Me.grpDCV.Name = "grpDCV"
        Me.grpDCV.Size = New System.Drawing.Size(240, 104)
        Me.grpDCV.TabIndex = 34
        Me.grpDCV.TabStop = False
        Me.grpDCV.Text = "Default column value"
        '
        'cmdDCVUnset
        '
        Me.cmdDCVUnset.Location = New System.Drawing.Point(176, 72)
        Me.cmdDCVUnset.Name = "cmdDCVUnset"
        Me.cmdDCVUnset.Size = New System.Drawing.Size(48, 23)
        Me.cmdDCVUnset.TabIndex = 38
        Me.cmdDCVUnset.Text = "Unset"
        '
        'optPreferColumn
        '
        Me.optPreferColumn.Checked = True
        Me.optPreferColumn.Location = New System.Drawing.Point(128, 24)
        Me.optPreferColumn.Name = "optPreferColumn"
        Me.optPreferColumn.Size = New System.Drawing.Size(90, 17)
        Me.optPreferColumn.TabIndex = 37
        Me.optPreferColumn.TabStop = True
        Me.optPreferColumn.Text = "Prefer column"
        '
        'cmdDCVFont
        '
        Me.cmdDCVFont.Location = New System.Drawing.Point(112, 48)
        Me.cmdDCVFont.Name = "cmdDCVFont"
        Me.cmdDCVFont.Size = New System.Drawing.Size(32, 23)
        Me.cmdDCVFont.TabIndex = 36
        Me.cmdDCVFont.Text = "F"
        '
        'lblDCVPosX
        '
        Me.lblDCVPosX.AutoSize = True
        Me.lblDCVPosX.Location = New System.Drawing.Point(16, 24)
        Me.lblDCVPosX.Name = "lblDCVPosX"
        Me.lblDCVPosX.Size = New System.Drawing.Size(65, 16)
        Me.lblDCVPosX.TabIndex = 34
        Me.lblDCVPosX.Text = "Column (X):"
        '
        'cmdDCVSet
        '
        Me.cmdDCVSet.Location = New System.Drawing.Point(16, 72)
        Me.cmdDCVSet.Name = "cmdDCVSet"
        Me.cmdDCVSet.Size = New System.Drawing.Size(152, 23)
        Me.cmdDCVSet.TabIndex = 25
        Me.cmdDCVSet.Text = "Set default column value"
        '
        'cmdDCVTextcolor
        '
        Me.cmdDCVTextcolor.Location = New System.Drawing.Point(192, 48)
        Me.cmdDCVTextcolor.Name = "cmdDCVTextcolor"
        Me.cmdDCVTextcolor.Size = New System.Drawing.Size(32, 23)
        Me.cmdDCVTextcolor.TabIndex = 24
        Me.cmdDCVTextcolor.Text = "TC"
        '
        'cmdDCVBackcolor
        '
        Me.cmdDCVBackcolor.Location = New System.Drawing.Point(152, 48)
        Me.cmdDCVBackcolor.Name = "cmdDCVBackcolor"
        Me.cmdDCVBackcolor.Size = New System.Drawing.Size(32, 23)
        Me.cmdDCVBackcolor.TabIndex = 23
        Me.cmdDCVBackcolor.Text = "BC"
        '
        'txtDCVPosX
        '
        Me.txtDCVPosX.Location = New System.Drawing.Point(80, 24)
        Me.txtDCVPosX.Name = "txtDCVPosX"
        Me.txtDCVPosX.Size = New System.Drawing.Size(40, 20)
        Me.txtDCVPosX.TabIndex = 21
        Me.txtDCVPosX.Text = "0"
        '
        'txtDCVValue
        '
        Me.txtDCVValue.Location = New System.Drawing.Point(16, 48)
        Me.txtDCVValue.Name = "txtDCVValue"
        Me.txtDCVValue.Size = New System.Drawing.Size(88, 20)
        Me.txtDCVValue.TabIndex = 20
        Me.txtDCVValue.Text = ""
        '
        'grpDRV
        '
        Me.grpDRV.Controls.Add(Me.cmdDRVUnset)
        Me.grpDRV.Controls.Add(Me.optPreferRow)
        Me.grpDRV.Controls.Add(Me.cmdDRVFont)
        Me.grpDRV.Controls.Add(Me.lblDRVPosY)
        Me.grpDRV.Controls.Add(Me.cmdDRVSet)
        Me.grpDRV.Controls.Add(Me.cmdDRVTextcolor)
        Me.grpDRV.Controls.Add(Me.cmdDRVBackcolor)
        Me.grpDRV.Controls.Add(Me.txtDRVPosY)
        Me.grpDRV.Controls.Add(Me.txtDRVValue)
        Me.grpDRV.Location = New System.Drawing.Point(16, 280)
        Me.grpDRV.Name = "grpDRV"
        Me.grpDRV.Size = New System.Drawing.Size(240, 104)
        Me.grpDRV.TabIndex = 35
        Me.grpDRV.TabStop = False
        Me.grpDRV.Text = "Default row value"
        '
        'cmdDRVUnset
        '
        Me.cmdDRVUnset.Location = New System.Drawing.Point(176, 72)
        Me.cmdDRVUnset.Name = "cmdDRVUnset"
        Me.cmdDRVUnset.Size = New System.Drawing.Size(48, 23)
        Me.cmdDRVUnset.TabIndex = 39
        Me.cmdDRVUnset.Text = "Unset"
        '
        'optPreferRow
        '
        Me.optPreferRow.Location = New System.Drawing.Point(128, 24)
        Me.optPreferRow.Name = "optPreferRow"
        Me.optPreferRow.Size = New System.Drawing.Size(73, 17)
        Me.optPreferRow.TabIndex = 38
        Me.optPreferRow.TabStop = True
        Me.optPreferRow.Text = "Prefer row"
        '
        'cmdDRVFont
        '
        Me.cmdDRVFont.Location = New System.Drawing.Point(112, 48)
        Me.cmdDRVFont.Name = "cmdDRVFont"
        Me.cmdDRVFont.Size = New System.Drawing.Size(32, 23)
        Me.cmdDRVFont.TabIndex = 36
        Me.cmdDRVFont.Text = "F"
        '
        'lblDRVPosY
        '
        Me.lblDRVPosY.AutoSize = True
        Me.lblDRVPosY.Location = New System.Drawing.Point(16, 24)
        Me.lblDRVPosY.Name = "lblDRVPosY"
        Me.lblDRVPosY.Size = New System.Drawing.Size(48, 16)
        Me.lblDRVPosY.TabIndex = 35
        Me.lblDRVPosY.Text = "Row (Y):"
        '
        'cmdDRVSet
        '
        Me.cmdDRVSet.Location = New System.Drawing.Point(16, 72)
        Me.cmdDRVSet.Name = "cmdDRVSet"
        Me.cmdDRVSet.Size = New System.Drawing.Size(152, 23)
        Me.cmdDRVSet.TabIndex = 25
        Me.cmdDRVSet.Text = "Set default row value"
        '
        'cmdDRVTextcolor
        '
        Me.cmdDRVTextcolor.Location = New System.Drawing.Point(192, 48)
        Me.cmdDRVTextcolor.Name = "cmdDRVTextcolor"
        Me.cmdDRVTextcolor.Size = New System.Drawing.Size(32, 23)
        Me.cmdDRVTextcolor.TabIndex = 24
        Me.cmdDRVTextcolor.Text = "TC"
        '
        'cmdDRVBackcolor
        '
        Me.cmdDRVBackcolor.Location = New System.Drawing.Point(152, 48)
        Me.cmdDRVBackcolor.Name = "cmdDRVBackcolor"
        Me.cmdDRVBackcolor.Size = New System.Drawing.Size(32, 23)
        Me.cmdDRVBackcolor.TabIndex = 23
        Me.cmdDRVBackcolor.Text = "BC"
        '
        'txtDRVPosY
        '
        Me.txtDRVPosY.Location = New System.Drawing.Point(64, 24)
        Me.txtDRVPosY.Name = "txtDRVPosY"
        Me.txtDRVPosY.Size = New System.Drawing.Size(40, 20)
        Me.txtDRVPosY.TabIndex = 22
        Me.txtDRVPosY.Text = "0"
        '
        'txtDRVValue
        '
        Me.txtDRVValue.Location = New System.Drawing.Point(16, 48)
        Me.txtDRVValue.Name = "txtDRVValue"
        Me.txtDRVValue.Size = New System.Drawing.Size(88, 20)
        Me.txtDRVValue.TabIndex = 20
        Me.txtDRVValue.Text = ""
        '
        'cmdSaveTable
        '
        Me.cmdSaveTable.Location = New System.Drawing.Point(672, 16)
        Me.cmdSaveTable.Name = "cmdSaveTable"
        Me.cmdSaveTable.Size = New System.Drawing.Size(112, 23)
        Me.cmdSaveTable.TabIndex = 37
        Me.cmdSaveTable.Text = "Save table"
        '
        'cmdPrintTable
        '
        Me.cmdPrintTable.Location = New System.Drawing.Point(552, 16)
        Me.cmdPrintTable.Name = "cmdPrintTable"
        Me.cmdPrintTable.Size = New System.Drawing.Size(112, 23)
        Me.cmdPrintTable.TabIndex = 36
        Me.cmdPrintTable.Text = "Print table"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 511)
        Me.Controls.Add(Me.cmdSaveTable)
        Me.Controls.Add(Me.cmdPrintTable)
        Me.Controls.Add(Me.grpDRV)
        Me.Controls.Add(Me.grpDCV)
        Me.Controls.Add(Me.grpGDV)
        Me.Controls.Add(Me.grpFV)
        Me.Controls.Add(Me.cmdRemoveColumn)
        Me.Controls.Add(Me.cmdRemoveRow)
        Me.Controls.Add(Me.ustExample)
        Me.Controls.Add(Me.cmdAddColumn)
        Me.Controls.Add(Me.cmdAddRow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Example for using UserTable ActiveX control from controls-vendor.example"
        Me.grpFV.ResumeLayout(False)
        Me.grpGDV.ResumeLayout(False)
        Me.grpDCV.ResumeLayout(False)
        Me.grpDRV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdFVSet As System.Windows.Forms.Button
    Friend WithEvents cmdFVTextcolor As System.Windows.Forms.Button
    Friend WithEvents cmdFVBackcolor As System.Windows.Forms.Button
    Friend WithEvents txtFVPosY As System.Windows.Forms.TextBox
    Friend WithEvents txtFVPosX As System.Windows.Forms.TextBox
    Friend WithEvents txtFVValue As System.Windows.Forms.TextBox
    Friend WithEvents cmdRemoveColumn As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveRow As System.Windows.Forms.Button
    Friend WithEvents ustExample As ABTools.UserControls.UserTable
    Friend WithEvents cmdAddColumn As System.Windows.Forms.Button
    Friend WithEvents cmdAddRow As System.Windows.Forms.Button
    Friend WithEvents grpFV As System.Windows.Forms.GroupBox
    Friend WithEvents lblFVPosY As System.Windows.Forms.Label
    Friend WithEvents lblFVPosX As System.Windows.Forms.Label
    Friend WithEvents cmdFVFont As System.Windows.Forms.Button
    Friend WithEvents grpGDV As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGDVSet As System.Windows.Forms.Button
    Friend WithEvents cmdGDVTextcolor As System.Windows.Forms.Button
    Friend WithEvents cmdGDVBackcolor As System.Windows.Forms.Button
    Friend WithEvents txtGDVValue As System.Windows.Forms.TextBox
    Friend WithEvents cmdGDVFont As System.Windows.Forms.Button
    Friend WithEvents grpDCV As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDCVFont As System.Windows.Forms.Button
    Friend WithEvents lblDCVPosX As System.Windows.Forms.Label
    Friend WithEvents cmdDCVSet As System.Windows.Forms.Button
    Friend WithEvents cmdDCVTextcolor As System.Windows.Forms.Button
    Friend WithEvents cmdDCVBackcolor As System.Windows.Forms.Button
    Friend WithEvents txtDCVPosX As System.Windows.Forms.TextBox
    Friend WithEvents txtDCVValue As System.Windows.Forms.TextBox
    Friend WithEvents grpDRV As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDRVFont As System.Windows.Forms.Button
    Friend WithEvents lblDRVPosY As System.Windows.Forms.Label
    Friend WithEvents cmdDRVSet As System.Windows.Forms.Button
    Friend WithEvents cmdDRVTextcolor As System.Windows.Forms.Button
    Friend WithEvents cmdDRVBackcolor As System.Windows.Forms.Button
    Friend WithEvents txtDRVPosY As System.Windows.Forms.TextBox
    Friend WithEvents txtDRVValue As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveTable As System.Windows.Forms.Button
    Friend WithEvents cmdPrintTable As System.Windows.Forms.Button
    Friend WithEvents optPreferColumn As System.Windows.Forms.RadioButton
    Friend WithEvents optPreferRow As System.Windows.Forms.RadioButton
    Friend WithEvents cmdFVUnset As System.Windows.Forms.Button
    Friend WithEvents cmdGDVUnset As System.Windows.Forms.Button
    Friend WithEvents cmdDCVUnset As System.Windows.Forms.Button
    Friend WithEvents cmdDRVUnset As System.Windows.Forms.Button

End Class
End Namespace
