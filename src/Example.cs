/*
 * Displays a UserTable control in a window with buttons that grow or shrink its grid, and four
 * groups of inputs that set cell formatting for a global default, a column default, a row default
 * or a single field. Other buttons print the table or save it as an image. Each group's text box
 * works as a preview: its font and color buttons restyle only that text box, and its Set button
 * later copies the box's font, colors and text into the control. Column and row indexes typed by
 * the user are checked against MaxColumn and MaxRow before any call uses them. Printing keeps a
 * shared position in two fields, which BeginPrint resets and each PrintPage call hands to the
 * control.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace ExampleForUsingUserTable
{
	/// <summary>
	/// Summary description for Example.
	/// </summary>
	public class Example : System.Windows.Forms.Form
	{
		/// <summary>
		/// Width passed for every new column and for the first cell; FIELD_HEIGHT below plays the
		/// same role for rows and for the first cell.
		/// </summary>
		private const int FIELD_WIDTH = 50;
		private const int FIELD_HEIGHT = 30;

		internal System.Windows.Forms.Button cmdDRVUnset;
		internal System.Windows.Forms.RadioButton optPreferRow;
		internal System.Windows.Forms.Button cmdDRVFont;
		internal System.Windows.Forms.Label lblDRVPosY;
		internal System.Windows.Forms.Button cmdDRVSet;
		internal System.Windows.Forms.Button cmdDCVFont;
		internal System.Windows.Forms.Label lblDCVPosX;
		internal System.Windows.Forms.Button cmdDCVSet;
		internal System.Windows.Forms.Button cmdDCVTextcolor;
		internal System.Windows.Forms.Button cmdDCVBackcolor;
		internal System.Windows.Forms.Button cmdDCVUnset;
		internal System.Windows.Forms.Button cmdDRVTextcolor;
		internal System.Windows.Forms.Button cmdDRVBackcolor;
		internal System.Windows.Forms.RadioButton optPreferColumn;
		internal System.Windows.Forms.TextBox txtDRVPosY;
		internal System.Windows.Forms.Label lblFVPosX;
		internal System.Windows.Forms.Button cmdFVUnset;
		internal System.Windows.Forms.GroupBox grpDRV;
		internal System.Windows.Forms.TextBox txtDRVValue;
		internal System.Windows.Forms.Button cmdFVFont;
		internal System.Windows.Forms.TextBox txtDCVValue;
		internal System.Windows.Forms.Label lblFVPosY;
		internal System.Windows.Forms.TextBox txtDCVPosX;
		internal System.Windows.Forms.GroupBox grpDCV;
		internal System.Windows.Forms.Button cmdGDVFont;
		internal System.Windows.Forms.Button cmdGDVUnset;
		internal System.Windows.Forms.Button cmdRemoveColumn;
		internal System.Windows.Forms.Button cmdGDVSet;
		internal System.Windows.Forms.Button cmdFVSet;
		internal System.Windows.Forms.TextBox txtFVPosY;
		internal System.Windows.Forms.TextBox txtFVPosX;
		internal System.Windows.Forms.TextBox txtFVValue;
		internal System.Windows.Forms.Button cmdFVTextcolor;
		internal System.Windows.Forms.Button cmdGDVTextcolor;
		internal System.Windows.Forms.Button cmdGDVBackcolor;
		internal System.Windows.Forms.Button cmdFVBackcolor;
		internal System.Windows.Forms.GroupBox grpFV;
		internal System.Windows.Forms.GroupBox grpGDV;
		internal System.Windows.Forms.TextBox txtGDVValue;
		internal System.Windows.Forms.Button cmdRemoveRow;
		internal System.Windows.Forms.Button cmdAddColumn;
		internal System.Windows.Forms.Button cmdAddRow;
		/// <summary>
		/// The table control that every handler reads from and writes to; its starting settings,
		/// including column-preferred default priority, are assigned in InitializeComponent.
		/// </summary>
		private ABTools.UserControls.UserTable ustExample;
		/// <summary>
		/// Both print dialogs below are attached to this document in InitializeComponent, so the
		/// choices made in them apply to the job started by cmdPrintTable_Click.
		/// </summary>
		internal System.Drawing.Printing.PrintDocument PrintDocument;
		internal System.Windows.Forms.PageSetupDialog PageSetupDialog;
		internal System.Windows.Forms.PrintDialog PrintDialog;
		internal System.Windows.Forms.Button cmdSaveTable;
		internal System.Windows.Forms.Button cmdPrintTable;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Builds every child control and wires its events; the form needs no other setup.
		/// </summary>
		public Example()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// The designer container is released only on an explicit Dispose call; during
			// finalization, when disposing is false, only the base cleanup runs.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}



		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.cmdDRVUnset = new System.Windows.Forms.Button();
			this.optPreferRow = new System.Windows.Forms.RadioButton();
			this.cmdDRVFont = new System.Windows.Forms.Button();
			this.lblDRVPosY = new System.Windows.Forms.Label();
			this.cmdDRVSet = new System.Windows.Forms.Button();
			this.cmdDCVFont = new System.Windows.Forms.Button();
			this.lblDCVPosX = new System.Windows.Forms.Label();
			this.cmdDCVSet = new System.Windows.Forms.Button();
			this.cmdDCVTextcolor = new System.Windows.Forms.Button();
			this.cmdDCVBackcolor = new System.Windows.Forms.Button();
			this.cmdDCVUnset = new System.Windows.Forms.Button();
			this.cmdDRVTextcolor = new System.Windows.Forms.Button();
			this.cmdDRVBackcolor = new System.Windows.Forms.Button();
			this.optPreferColumn = new System.Windows.Forms.RadioButton();
			this.txtDRVPosY = new System.Windows.Forms.TextBox();
			this.lblFVPosX = new System.Windows.Forms.Label();
			this.cmdFVUnset = new System.Windows.Forms.Button();
			this.grpDRV = new System.Windows.Forms.GroupBox();
			this.txtDRVValue = new System.Windows.Forms.TextBox();
			this.cmdFVFont = new System.Windows.Forms.Button();
			this.txtDCVValue = new System.Windows.Forms.TextBox();
			this.lblFVPosY = new System.Windows.Forms.Label();
			this.txtDCVPosX = new System.Windows.Forms.TextBox();
			this.grpDCV = new System.Windows.Forms.GroupBox();
			this.cmdGDVFont = new System.Windows.Forms.Button();
			this.cmdGDVUnset = new System.Windows.Forms.Button();
			this.cmdRemoveColumn = new System.Windows.Forms.Button();
			this.cmdGDVSet = new System.Windows.Forms.Button();
			this.cmdFVSet = new System.Windows.Forms.Button();
			this.txtFVPosY = new System.Windows.Forms.TextBox();
			this.txtFVPosX = new System.Windows.Forms.TextBox();
			this.txtFVValue = new System.Windows.Forms.TextBox();
			this.cmdFVTextcolor = new System.Windows.Forms.Button();
			this.cmdGDVTextcolor = new System.Windows.Forms.Button();
			this.cmdGDVBackcolor = new System.Windows.Forms.Button();
			this.cmdFVBackcolor = new System.Windows.Forms.Button();
			this.grpFV = new System.Windows.Forms.GroupBox();
			this.grpGDV = new System.Windows.Forms.GroupBox();
			this.txtGDVValue = new System.Windows.Forms.TextBox();
			this.cmdRemoveRow = new System.Windows.Forms.Button();
			this.cmdAddColumn = new System.Windows.Forms.Button();
			this.cmdAddRow = new System.Windows.Forms.Button();
			this.ustExample = new ABTools.UserControls.UserTable();
			this.PrintDocument = new System.Drawing.Printing.PrintDocument();
			this.PageSetupDialog = new System.Windows.Forms.PageSetupDialog();
			this.PrintDialog = new System.Windows.Forms.PrintDialog();
			this.cmdSaveTable = new System.Windows.Forms.Button();
			this.cmdPrintTable = new System.Windows.Forms.Button();
			this.grpDRV.SuspendLayout();
			this.grpDCV.SuspendLayout();
			this.grpFV.SuspendLayout();
			this.grpGDV.SuspendLayout();
			this.SuspendLayout();
			// 
			// cmdDRVUnset
			// 
			this.cmdDRVUnset.Location = new System.Drawing.Point(176, 72);
			this.cmdDRVUnset.Name = "cmdDRVUnset";
			this.cmdDRVUnset.Size = new System.Drawing.Size(48, 23);
			this.cmdDRVUnset.TabIndex = 39;
			this.cmdDRVUnset.Text = "Unset";
			this.cmdDRVUnset.Click += new System.EventHandler(this.cmdDRVUnset_Click);
			// 
			// optPreferRow
			// 
			this.optPreferRow.Location = new System.Drawing.Point(128, 24);
			this.optPreferRow.Name = "optPreferRow";
			this.optPreferRow.Size = new System.Drawing.Size(73, 17);
			this.optPreferRow.TabIndex = 38;
			this.optPreferRow.TabStop = true;
			this.optPreferRow.Text = "Prefer row";
			this.optPreferRow.CheckedChanged += new System.EventHandler(this.optPreferRow_CheckedChanged);
			// 
			// cmdDRVFont
			// 
			this.cmdDRVFont.Location = new System.Drawing.Point(112, 48);
			this.cmdDRVFont.Name = "cmdDRVFont";
			this.cmdDRVFont.Size = new System.Drawing.Size(32, 23);
			this.cmdDRVFont.TabIndex = 36;
			this.cmdDRVFont.Text = "F";
			this.cmdDRVFont.Click += new System.EventHandler(this.cmdDRVFont_Click);
			// 
			// lblDRVPosY
			// 
			this.lblDRVPosY.AutoSize = true;
			this.lblDRVPosY.Location = new System.Drawing.Point(16, 24);
			this.lblDRVPosY.Name = "lblDRVPosY";
			this.lblDRVPosY.Size = new System.Drawing.Size(48, 16);
			this.lblDRVPosY.TabIndex = 35;
			this.lblDRVPosY.Text = "Row (Y):";
			// 
			// cmdDRVSet
			// 
			this.cmdDRVSet.Location = new System.Drawing.Point(16, 72);
			this.cmdDRVSet.Name = "cmdDRVSet";
			this.cmdDRVSet.Size = new System.Drawing.Size(152, 23);
			this.cmdDRVSet.TabIndex = 25;
			this.cmdDRVSet.Text = "Set default row value";
			this.cmdDRVSet.Click += new System.EventHandler(this.cmdDRVSet_Click);
			// 
			// cmdDCVFont
			// 
			this.cmdDCVFont.Location = new System.Drawing.Point(112, 48);
			this.cmdDCVFont.Name = "cmdDCVFont";
			this.cmdDCVFont.Size = new System.Drawing.Size(32, 23);
			this.cmdDCVFont.TabIndex = 36;
			this.cmdDCVFont.Text = "F";
			this.cmdDCVFont.Click += new System.EventHandler(this.cmdDCVFont_Click);
			// 
			// lblDCVPosX
			// 
			this.lblDCVPosX.AutoSize = true;
			this.lblDCVPosX.Location = new System.Drawing.Point(16, 24);
			this.lblDCVPosX.Name = "lblDCVPosX";
			this.lblDCVPosX.Size = new System.Drawing.Size(65, 16);
			this.lblDCVPosX.TabIndex = 34;
			this.lblDCVPosX.Text = "Column (X):";
			// 
			// cmdDCVSet
			// 
			this.cmdDCVSet.Location = new System.Drawing.Point(16, 72);
			this.cmdDCVSet.Name = "cmdDCVSet";
			this.cmdDCVSet.Size = new System.Drawing.Size(152, 23);
			this.cmdDCVSet.TabIndex = 25;
			this.cmdDCVSet.Text = "Set default column value";
			this.cmdDCVSet.Click += new System.EventHandler(this.cmdDCVSet_Click);
			// 
			// cmdDCVTextcolor
			// 
			this.cmdDCVTextcolor.Location = new System.Drawing.Point(192, 48);
			this.cmdDCVTextcolor.Name = "cmdDCVTextcolor";
			this.cmdDCVTextcolor.Size = new System.Drawing.Size(32, 23);
			this.cmdDCVTextcolor.TabIndex = 24;
			this.cmdDCVTextcolor.Text = "TC";
			this.cmdDCVTextcolor.Click += new System.EventHandler(this.cmdDCVTextcolor_Click);
			// 
			// cmdDCVBackcolor
			// 
			this.cmdDCVBackcolor.Location = new System.Drawing.Point(152, 48);
			this.cmdDCVBackcolor.Name = "cmdDCVBackcolor";
			this.cmdDCVBackcolor.Size = new System.Drawing.Size(32, 23);
			this.cmdDCVBackcolor.TabIndex = 23;
			this.cmdDCVBackcolor.Text = "BC";
			this.cmdDCVBackcolor.Click += new System.EventHandler(this.cmdDCVBackcolor_Click);
			// 
			// cmdDCVUnset
			// 
			this.cmdDCVUnset.Location = new System.Drawing.Point(176, 72);
			this.cmdDCVUnset.Name = "cmdDCVUnset";
			this.cmdDCVUnset.Size = new System.Drawing.Size(48, 23);
			this.cmdDCVUnset.TabIndex = 38;
			this.cmdDCVUnset.Text = "Unset";
			this.cmdDCVUnset.Click += new System.EventHandler(this.cmdDCVUnset_Click);
			// 
			// cmdDRVTextcolor
			// 
			this.cmdDRVTextcolor.Location = new System.Drawing.Point(192, 48);
			this.cmdDRVTextcolor.Name = "cmdDRVTextcolor";
			this.cmdDRVTextcolor.Size = new System.Drawing.Size(32, 23);
			this.cmdDRVTextcolor.TabIndex = 24;
			this.cmdDRVTextcolor.Text = "TC";
			this.cmdDRVTextcolor.Click += new System.EventHandler(this.cmdDRVTextcolor_Click);
			// 
			// cmdDRVBackcolor
			// 
			this.cmdDRVBackcolor.Location = new System.Drawing.Point(152, 48);
			this.cmdDRVBackcolor.Name = "cmdDRVBackcolor";
			this.cmdDRVBackcolor.Size = new System.Drawing.Size(32, 23);
			this.cmdDRVBackcolor.TabIndex = 23;
			this.cmdDRVBackcolor.Text = "BC";
			this.cmdDRVBackcolor.Click += new System.EventHandler(this.cmdDRVBackcolor_Click);
			// 
			// optPreferColumn
			// 
			this.optPreferColumn.Checked = true;
			this.optPreferColumn.Location = new System.Drawing.Point(128, 24);
			this.optPreferColumn.Name = "optPreferColumn";
			this.optPreferColumn.Size = new System.Drawing.Size(90, 17);
			this.optPreferColumn.TabIndex = 37;
			this.optPreferColumn.TabStop = true;
			this.optPreferColumn.Text = "Prefer column";
			this.optPreferColumn.CheckedChanged += new System.EventHandler(this.optPreferColumn_CheckedChanged);
			// 
			// txtDRVPosY
			// 
			this.txtDRVPosY.Location = new System.Drawing.Point(64, 24);
			this.txtDRVPosY.Name = "txtDRVPosY";
			this.txtDRVPosY.Size = new System.Drawing.Size(40, 20);
			this.txtDRVPosY.TabIndex = 22;
			this.txtDRVPosY.Text = "0";
			// 
			// lblFVPosX
			// 
			this.lblFVPosX.AutoSize = true;
			this.lblFVPosX.Location = new System.Drawing.Point(16, 24);
			this.lblFVPosX.Name = "lblFVPosX";
			this.lblFVPosX.Size = new System.Drawing.Size(65, 16);
			this.lblFVPosX.TabIndex = 34;
			this.lblFVPosX.Text = "Column (X):";
			// 
			// cmdFVUnset
			// 
			this.cmdFVUnset.Location = new System.Drawing.Point(176, 72);
			this.cmdFVUnset.Name = "cmdFVUnset";
			this.cmdFVUnset.Size = new System.Drawing.Size(48, 23);
			this.cmdFVUnset.TabIndex = 37;
			this.cmdFVUnset.Text = "Unset";
			this.cmdFVUnset.Click += new System.EventHandler(this.cmdFVUnset_Click);
			// 
			// grpDRV
			// 
			this.grpDRV.Controls.Add(this.cmdDRVUnset);
			this.grpDRV.Controls.Add(this.optPreferRow);
			this.grpDRV.Controls.Add(this.cmdDRVFont);
			this.grpDRV.Controls.Add(this.lblDRVPosY);
			this.grpDRV.Controls.Add(this.cmdDRVSet);
			this.grpDRV.Controls.Add(this.cmdDRVTextcolor);
			this.grpDRV.Controls.Add(this.cmdDRVBackcolor);
			this.grpDRV.Controls.Add(this.txtDRVPosY);
			this.grpDRV.Controls.Add(this.txtDRVValue);
			this.grpDRV.Location = new System.Drawing.Point(16, 280);
			this.grpDRV.Name = "grpDRV";
			this.grpDRV.Size = new System.Drawing.Size(240, 104);
			this.grpDRV.TabIndex = 43;
			this.grpDRV.TabStop = false;
			this.grpDRV.Text = "Default row value";
			// 
			// txtDRVValue
			// 
			this.txtDRVValue.Location = new System.Drawing.Point(16, 48);
			this.txtDRVValue.Name = "txtDRVValue";
			this.txtDRVValue.Size = new System.Drawing.Size(88, 20);
			this.txtDRVValue.TabIndex = 20;
			this.txtDRVValue.Text = "";
			// 
			// cmdFVFont
			// 
			this.cmdFVFont.Location = new System.Drawing.Point(112, 48);
			this.cmdFVFont.Name = "cmdFVFont";
			this.cmdFVFont.Size = new System.Drawing.Size(32, 23);
			this.cmdFVFont.TabIndex = 36;
			this.cmdFVFont.Text = "F";
			this.cmdFVFont.Click += new System.EventHandler(this.cmdFVFont_Click);
			// 
			// txtDCVValue
			// 
			this.txtDCVValue.Location = new System.Drawing.Point(16, 48);
			this.txtDCVValue.Name = "txtDCVValue";
			this.txtDCVValue.Size = new System.Drawing.Size(88, 20);
			this.txtDCVValue.TabIndex = 20;
			this.txtDCVValue.Text = "";
			// 
			// lblFVPosY
			// 
			this.lblFVPosY.AutoSize = true;
			this.lblFVPosY.Location = new System.Drawing.Point(136, 24);
			this.lblFVPosY.Name = "lblFVPosY";
			this.lblFVPosY.Size = new System.Drawing.Size(48, 16);
			this.lblFVPosY.TabIndex = 35;
			this.lblFVPosY.Text = "Row (Y):";
			// 
			// txtDCVPosX
			// 
			this.txtDCVPosX.Location = new System.Drawing.Point(80, 24);
			this.txtDCVPosX.Name = "txtDCVPosX";
			this.txtDCVPosX.Size = new System.Drawing.Size(40, 20);
			this.txtDCVPosX.TabIndex = 21;
			this.txtDCVPosX.Text = "0";
			// 
			// grpDCV
			// 
			this.grpDCV.Controls.Add(this.cmdDCVUnset);
			this.grpDCV.Controls.Add(this.optPreferColumn);
			this.grpDCV.Controls.Add(this.cmdDCVFont);
			this.grpDCV.Controls.Add(this.lblDCVPosX);
			this.grpDCV.Controls.Add(this.cmdDCVSet);
			this.grpDCV.Controls.Add(this.cmdDCVTextcolor);
			this.grpDCV.Controls.Add(this.cmdDCVBackcolor);
			this.grpDCV.Controls.Add(this.txtDCVPosX);
			this.grpDCV.Controls.Add(this.txtDCVValue);
			this.grpDCV.Location = new System.Drawing.Point(16, 168);
			this.grpDCV.Name = "grpDCV";
			this.grpDCV.Size = new System.Drawing.Size(240, 104);
			this.grpDCV.TabIndex = 42;
			this.grpDCV.TabStop = false;
			this.grpDCV.Text = "Default column value";
			// 
			// cmdGDVFont
			// 
			this.cmdGDVFont.Location = new System.Drawing.Point(112, 24);
			this.cmdGDVFont.Name = "cmdGDVFont";
			this.cmdGDVFont.Size = new System.Drawing.Size(32, 23);
			this.cmdGDVFont.TabIndex = 37;
			this.cmdGDVFont.Text = "F";
			this.cmdGDVFont.Click += new System.EventHandler(this.cmdGDVFont_Click);
			// 
			// cmdGDVUnset
			// 
			this.cmdGDVUnset.Location = new System.Drawing.Point(176, 48);
			this.cmdGDVUnset.Name = "cmdGDVUnset";
			this.cmdGDVUnset.Size = new System.Drawing.Size(48, 23);
			this.cmdGDVUnset.TabIndex = 38;
			this.cmdGDVUnset.Text = "Unset";
			this.cmdGDVUnset.Click += new System.EventHandler(this.cmdGDVUnset_Click);
			// 
			// cmdRemoveColumn
			// 
			this.cmdRemoveColumn.Location = new System.Drawing.Point(16, 48);
			this.cmdRemoveColumn.Name = "cmdRemoveColumn";
			this.cmdRemoveColumn.Size = new System.Drawing.Size(112, 23);
			this.cmdRemoveColumn.TabIndex = 39;
			this.cmdRemoveColumn.Text = "Remove column";
			this.cmdRemoveColumn.Click += new System.EventHandler(this.cmdRemoveColumn_Click);
			// 
			// cmdGDVSet
			// 
			this.cmdGDVSet.Location = new System.Drawing.Point(16, 48);
			this.cmdGDVSet.Name = "cmdGDVSet";
			this.cmdGDVSet.Size = new System.Drawing.Size(152, 23);
			this.cmdGDVSet.TabIndex = 25;
			this.cmdGDVSet.Text = "Set global default value";
			this.cmdGDVSet.Click += new System.EventHandler(this.cmdGDVSet_Click);
			// 
			// cmdFVSet
			// 
			this.cmdFVSet.Location = new System.Drawing.Point(16, 72);
			this.cmdFVSet.Name = "cmdFVSet";
			this.cmdFVSet.Size = new System.Drawing.Size(152, 23);
			this.cmdFVSet.TabIndex = 25;
			this.cmdFVSet.Text = "Set field value";
			this.cmdFVSet.Click += new System.EventHandler(this.cmdFVSet_Click);
			// 
			// txtFVPosY
			// 
			this.txtFVPosY.Location = new System.Drawing.Point(184, 24);
			this.txtFVPosY.Name = "txtFVPosY";
			this.txtFVPosY.Size = new System.Drawing.Size(40, 20);
			this.txtFVPosY.TabIndex = 22;
			this.txtFVPosY.Text = "0";
			// 
			// txtFVPosX
			// 
			this.txtFVPosX.Location = new System.Drawing.Point(80, 24);
			this.txtFVPosX.Name = "txtFVPosX";
			this.txtFVPosX.Size = new System.Drawing.Size(40, 20);
			this.txtFVPosX.TabIndex = 21;
			this.txtFVPosX.Text = "0";
			// 
			// txtFVValue
			// 
			this.txtFVValue.Location = new System.Drawing.Point(16, 48);
			this.txtFVValue.Name = "txtFVValue";
			this.txtFVValue.Size = new System.Drawing.Size(88, 20);
			this.txtFVValue.TabIndex = 20;
			this.txtFVValue.Text = "";
			// 
			// cmdFVTextcolor
			// 
			this.cmdFVTextcolor.Location = new System.Drawing.Point(192, 48);
			this.cmdFVTextcolor.Name = "cmdFVTextcolor";
			this.cmdFVTextcolor.Size = new System.Drawing.Size(32, 23);
			this.cmdFVTextcolor.TabIndex = 24;
			this.cmdFVTextcolor.Text = "TC";
			this.cmdFVTextcolor.Click += new System.EventHandler(this.cmdFVTextcolor_Click);
			// 
			// cmdGDVTextcolor
			// 
			this.cmdGDVTextcolor.Location = new System.Drawing.Point(192, 24);
			this.cmdGDVTextcolor.Name = "cmdGDVTextcolor";
			this.cmdGDVTextcolor.Size = new System.Drawing.Size(32, 23);
			this.cmdGDVTextcolor.TabIndex = 24;
			this.cmdGDVTextcolor.Text = "TC";
			this.cmdGDVTextcolor.Click += new System.EventHandler(this.cmdGDVTextcolor_Click);
			// 
			// cmdGDVBackcolor
			// 
			this.cmdGDVBackcolor.Location = new System.Drawing.Point(152, 24);
			this.cmdGDVBackcolor.Name = "cmdGDVBackcolor";
			this.cmdGDVBackcolor.Size = new System.Drawing.Size(32, 23);
			this.cmdGDVBackcolor.TabIndex = 23;
			this.cmdGDVBackcolor.Text = "BC";
			this.cmdGDVBackcolor.Click += new System.EventHandler(this.cmdGDVBackcolor_Click);
			// 
			// cmdFVBackcolor
			// 
			this.cmdFVBackcolor.Location = new System.Drawing.Point(152, 48);
			this.cmdFVBackcolor.Name = "cmdFVBackcolor";
			this.cmdFVBackcolor.Size = new System.Drawing.Size(32, 23);
			this.cmdFVBackcolor.TabIndex = 23;
			this.cmdFVBackcolor.Text = "BC";
			this.cmdFVBackcolor.Click += new System.EventHandler(this.cmdFVBackcolor_Click);
			// 
			// grpFV
			// 
			this.grpFV.Controls.Add(this.cmdFVUnset);
			this.grpFV.Controls.Add(this.cmdFVFont);
			this.grpFV.Controls.Add(this.lblFVPosY);
			this.grpFV.Controls.Add(this.lblFVPosX);
			this.grpFV.Controls.Add(this.cmdFVSet);
			this.grpFV.Controls.Add(this.cmdFVTextcolor);
			this.grpFV.Controls.Add(this.cmdFVBackcolor);
			this.grpFV.Controls.Add(this.txtFVPosY);
			this.grpFV.Controls.Add(this.txtFVPosX);
			this.grpFV.Controls.Add(this.txtFVValue);
			this.grpFV.Location = new System.Drawing.Point(16, 392);
			this.grpFV.Name = "grpFV";
			this.grpFV.Size = new System.Drawing.Size(240, 104);
			this.grpFV.TabIndex = 40;
			this.grpFV.TabStop = false;
			this.grpFV.Text = "Field value";
			// 
			// grpGDV
			// 
			this.grpGDV.Controls.Add(this.cmdGDVUnset);
			this.grpGDV.Controls.Add(this.cmdGDVFont);
			this.grpGDV.Controls.Add(this.cmdGDVSet);
			this.grpGDV.Controls.Add(this.cmdGDVTextcolor);
			this.grpGDV.Controls.Add(this.cmdGDVBackcolor);
			this.grpGDV.Controls.Add(this.txtGDVValue);
			this.grpGDV.Location = new System.Drawing.Point(16, 80);
			this.grpGDV.Name = "grpGDV";
			this.grpGDV.Size = new System.Drawing.Size(240, 80);
			this.grpGDV.TabIndex = 41;
			this.grpGDV.TabStop = false;
			this.grpGDV.Text = "Global default value";
			// 
			// txtGDVValue
			// 
			this.txtGDVValue.Location = new System.Drawing.Point(16, 24);
			this.txtGDVValue.Name = "txtGDVValue";
			this.txtGDVValue.Size = new System.Drawing.Size(88, 20);
			this.txtGDVValue.TabIndex = 20;
			this.txtGDVValue.Text = "";
			// 
			// cmdRemoveRow
			// 
			this.cmdRemoveRow.Location = new System.Drawing.Point(144, 48);
			this.cmdRemoveRow.Name = "cmdRemoveRow";
			this.cmdRemoveRow.Size = new System.Drawing.Size(112, 23);
			this.cmdRemoveRow.TabIndex = 38;
			this.cmdRemoveRow.Text = "Remove row";
			this.cmdRemoveRow.Click += new System.EventHandler(this.cmdRemoveRow_Click);
			// 
			// cmdAddColumn
			// 
			this.cmdAddColumn.Location = new System.Drawing.Point(16, 16);
			this.cmdAddColumn.Name = "cmdAddColumn";
			this.cmdAddColumn.Size = new System.Drawing.Size(112, 23);
			this.cmdAddColumn.TabIndex = 37;
			this.cmdAddColumn.Text = "Add column";
			this.cmdAddColumn.Click += new System.EventHandler(this.cmdAddColumn_Click);
			// 
			// cmdAddRow
			// 
			this.cmdAddRow.Location = new System.Drawing.Point(144, 16);
			this.cmdAddRow.Name = "cmdAddRow";
			this.cmdAddRow.Size = new System.Drawing.Size(112, 23);
			this.cmdAddRow.TabIndex = 36;
			this.cmdAddRow.Text = "Add row";
			this.cmdAddRow.Click += new System.EventHandler(this.cmdAddRow_Click);
			// 
			// ustExample
			// 
			this.ustExample.DefaultValuePriority = ABTools.UserControls.UserTable.enumDefaultValuePriority.PreferColumn;
			this.ustExample.GridColor = System.Drawing.Color.Black;
			this.ustExample.LicenseKey = null;
			this.ustExample.Location = new System.Drawing.Point(264, 48);
			this.ustExample.Name = "ustExample";
			this.ustExample.NoControlUpdate = false;
			this.ustExample.Size = new System.Drawing.Size(512, 448);
			this.ustExample.TabIndex = 47;
			// 
			// PrintDocument
			// 
			this.PrintDocument.BeginPrint += new System.Drawing.Printing.PrintEventHandler(this.PrintDocument_BeginPrint);
			this.PrintDocument.PrintPage += new System.Drawing.Printing.PrintPageEventHandler(this.PrintDocument_PrintPage);
			// 
			// PageSetupDialog
			// 
			this.PageSetupDialog.Document = this.PrintDocument;
			// 
			// PrintDialog
			// 
			this.PrintDialog.Document = this.PrintDocument;
			// 
			// cmdSaveTable
			// 
			this.cmdSaveTable.Location = new System.Drawing.Point(672, 16);
			this.cmdSaveTable.Name = "cmdSaveTable";
			this.cmdSaveTable.Size = new System.Drawing.Size(112, 23);
			this.cmdSaveTable.TabIndex = 46;
			this.cmdSaveTable.Text = "Save table";
			this.cmdSaveTable.Click += new System.EventHandler(this.cmdSaveTable_Click);
			// 
			// cmdPrintTable
			// 
			this.cmdPrintTable.Location = new System.Drawing.Point(552, 16);
			this.cmdPrintTable.Name = "cmdPrintTable";
			this.cmdPrintTable.Size = new System.Drawing.Size(112, 23);
			this.cmdPrintTable.TabIndex = 45;
			this.cmdPrintTable.Text = "Print table";
			this.cmdPrintTable.Click += new System.EventHandler(this.cmdPrintTable_Click);
			// 
			// Example
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(792, 511);
			this.Controls.Add(this.cmdSaveTable);
			this.Controls.Add(this.cmdPrintTable);
			this.Controls.Add(this.ustExample);
			this.Controls.Add(this.grpDRV);
			this.Controls.Add(this.grpDCV);
			this.Controls.Add(this.cmdRemoveColumn);
			this.Controls.Add(this.grpFV);
			this.Controls.Add(this.grpGDV);
			this.Controls.Add(this.cmdRemoveRow);
			this.Controls.Add(this.cmdAddColumn);
			this.Controls.Add(this.cmdAddRow);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.Name = "Example";
			this.Text = "Example for using UserTable ActiveX control from component-vendor.example";
			this.grpDRV.ResumeLayout(false);
			this.grpDCV.ResumeLayout(false);
			this.grpFV.ResumeLayout(false);
			this.grpGDV.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			// Runs the message loop on this thread until the form closes; the STAThread attribute
			// is needed for the common dialogs this form opens.
			Application.Run(new Example());
		}

		/// <summary>
		/// A MaxColumn of -1 is treated as an empty table, and then addFirstCell with both sizes is
		/// called instead of addColumn. For example, on an empty table the first click creates one
		/// 50 by 30 cell, and later clicks add columns 50 wide.
		/// </summary>
		private void cmdAddColumn_Click(object sender, System.EventArgs e)
		{
			if (ustExample.MaxColumn > -1)
				ustExample.addColumn(FIELD_WIDTH);
			else
				ustExample.addFirstCell(FIELD_WIDTH, FIELD_HEIGHT);
		}

		/// <summary>
		/// Mirror of cmdAddColumn_Click using MaxRow: an empty table gets its first 50 by 30 cell,
		/// otherwise a row 30 high is added.
		/// </summary>
		private void cmdAddRow_Click(object sender, System.EventArgs e)
		{
			if (ustExample.MaxRow > -1)
				ustExample.addRow(FIELD_HEIGHT);
			else
				ustExample.addFirstCell(FIELD_WIDTH, FIELD_HEIGHT);
		}

		/// <summary>
		/// removeColumn is called only while MaxColumn shows at least one column; an empty table
		/// gets a message instead.
		/// </summary>
		private void cmdRemoveColumn_Click(object sender, System.EventArgs e)
		{
			if (ustExample.MaxColumn > -1) 
				ustExample.removeColumn();
			else
				MessageBox.Show("No column to remove.");
		}

		/// <summary>
		/// Same guard as cmdRemoveColumn_Click, applied to rows through MaxRow.
		/// </summary>
		private void cmdRemoveRow_Click(object sender, System.EventArgs e)
		{
			if (ustExample.MaxRow > -1) 
				ustExample.removeRow();
			else
				MessageBox.Show("No row to remove.");
		}

		/// <summary>
		/// The font, back color and text color buttons of every group only restyle that group's
		/// value text box, and cancelling the dialog leaves the box unchanged. Nothing reaches the
		/// table until the group's Set button copies the box's look and text.
		/// </summary>
		private void cmdGDVFont_Click(object sender, System.EventArgs e)
		{
			var dlg = new FontDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtGDVValue.Font = dlg.Font;
		}

		private void cmdGDVBackcolor_Click(object sender, System.EventArgs e)
		{
			var dlg = new ColorDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtGDVValue.BackColor = dlg.Color;
		}

		private void cmdGDVTextcolor_Click(object sender, System.EventArgs e)
		{
			var dlg = new ColorDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtGDVValue.ForeColor = dlg.Color;
		}

		/// <summary>
		/// Reads the current global default, overwrites its back color, text color, font and text
		/// from the preview box, and assigns the result back so the control receives the change.
		/// </summary>
		private void cmdGDVSet_Click(object sender, System.EventArgs e)
		{
			var tmp = ustExample.GlobalDefaultValue;
			tmp.Backcolor = txtGDVValue.BackColor;
			tmp.Text.Color = txtGDVValue.ForeColor;
			tmp.Text.Font = txtGDVValue.Font;
			tmp.Text.Text = txtGDVValue.Text;
			ustExample.GlobalDefaultValue = tmp;
		}

		private void cmdGDVUnset_Click(object sender, System.EventArgs e)
		{
			// Assigning a newly constructed field replaces the global default, dropping whatever
			// cmdGDVSet_Click stored.
			ustExample.GlobalDefaultValue = new ABTools.UserControls.UserTable.structField();
		}

		private void cmdDCVFont_Click(object sender, System.EventArgs e)
		{
			var dlg = new FontDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtDCVValue.Font = dlg.Font;
		}

		private void cmdDCVBackcolor_Click(object sender, System.EventArgs e)
		{
			var dlg = new ColorDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtDCVValue.BackColor = dlg.Color;
		}

		private void cmdDCVTextcolor_Click(object sender, System.EventArgs e)
		{
			var dlg = new ColorDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtDCVValue.ForeColor = dlg.Color;
		}

		private void cmdDCVSet_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Text that is not a number ends up in the FormatException handler below. An index
				// below 0 or above MaxColumn is rejected with a message.
				if (int.Parse(txtDCVPosX.Text) > ustExample.MaxColumn | int.Parse(txtDCVPosX.Text) < 0)
				{
					MessageBox.Show("Column with this column ID doesn't exist.");
					return;
				}
			}
			catch (FormatException)
			{
				MessageBox.Show("Invalid column.");
				return;
			}
			// The index is parsed again at each use; the check above ensures it is a number from 0
			// to MaxColumn. The column's current default is read first, so the four assignments
			// below change only those parts before it is written back.
			var tmp = ustExample.get_DefaultColumnValue(int.Parse(txtDCVPosX.Text));
			tmp.Backcolor = txtDCVValue.BackColor;
			tmp.Text.Color = txtDCVValue.ForeColor;
			tmp.Text.Font = txtDCVValue.Font;
			tmp.Text.Text = txtDCVValue.Text;
			ustExample.set_DefaultColumnValue(int.Parse(txtDCVPosX.Text), tmp);
		}

		private void cmdDCVUnset_Click(object sender, System.EventArgs e)
		{
			try
			{
				if (int.Parse(txtDCVPosX.Text) > ustExample.MaxColumn | int.Parse(txtDCVPosX.Text) < 0)
				{
					MessageBox.Show("Column with this column ID doesn't exist.");
					return;
				}
			}
			catch (FormatException)
			{
				MessageBox.Show("Invalid column.");
				return;
			}
			// Clears the column default by writing a newly constructed field at the checked index.
			ustExample.set_DefaultColumnValue(int.Parse(txtDCVPosX.Text), new ABTools.UserControls.UserTable.structField());
		}

		/// <summary>
		/// optPreferColumn and optPreferRow sit in different group boxes, so Windows Forms does not
		/// make them exclusive, and each handler unchecks the other itself. Unchecking raises the
		/// other button's CheckedChanged, which does nothing because it acts only when its button
		/// is checked.
		/// </summary>
		private void optPreferColumn_CheckedChanged(object sender, System.EventArgs e)
		{
			if (optPreferColumn.Checked)
			{
				ustExample.DefaultValuePriority = ABTools.UserControls.UserTable.enumDefaultValuePriority.PreferColumn;
				optPreferRow.Checked = false;
			}
		}

		private void cmdDRVFont_Click(object sender, System.EventArgs e)
		{
			var dlg = new FontDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtDRVValue.Font = dlg.Font;
		}

		private void cmdDRVBackcolor_Click(object sender, System.EventArgs e)
		{
			var dlg = new ColorDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtDRVValue.BackColor = dlg.Color;
		}

		private void cmdDRVTextcolor_Click(object sender, System.EventArgs e)
		{
			var dlg = new ColorDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtDRVValue.ForeColor = dlg.Color;
		}

		/// <summary>
		/// Same checks and read, modify and write steps as cmdDCVSet_Click, but against MaxRow and
		/// the row defaults. For example, with MaxRow 2 the inputs 0, 1 and 2 pass, while 3 or -1
		/// show the row message.
		/// </summary>
		private void cmdDRVSet_Click(object sender, System.EventArgs e)
		{
			try
			{
				if (int.Parse(txtDRVPosY.Text) > ustExample.MaxRow | int.Parse(txtDRVPosY.Text) < 0)
				{
					MessageBox.Show("Row with this row ID doesn't exist.");
					return;
				}
			}
			catch (FormatException)
			{
				MessageBox.Show("Invalid row.");
				return;
			}
			var tmp = ustExample.get_DefaultRowValue(int.Parse(txtDRVPosY.Text));
			tmp.Backcolor = txtDRVValue.BackColor;
			tmp.Text.Color = txtDRVValue.ForeColor;
			tmp.Text.Font = txtDRVValue.Font;
			tmp.Text.Text = txtDRVValue.Text;
			ustExample.set_DefaultRowValue(int.Parse(txtDRVPosY.Text), tmp);
		}

		private void cmdDRVUnset_Click(object sender, System.EventArgs e)
		{
			try
			{
				if (int.Parse(txtDRVPosY.Text) > ustExample.MaxRow | int.Parse(txtDRVPosY.Text) < 0)
				{
					MessageBox.Show("Row with this row ID doesn't exist.");
					return;
				}
			} catch (FormatException)
			{
				MessageBox.Show("Invalid row.");
				return;
			}
			// Clears the row default at the checked index with a newly constructed field.
			ustExample.set_DefaultRowValue(int.Parse(txtDRVPosY.Text), new ABTools.UserControls.UserTable.structField());
		}

		/// <summary>
		/// Mirror of optPreferColumn_CheckedChanged: checking this button switches the control to
		/// row priority for default values.
		/// </summary>
		private void optPreferRow_CheckedChanged(object sender, System.EventArgs e)
		{
			if (optPreferRow.Checked)
			{
				ustExample.DefaultValuePriority = ABTools.UserControls.UserTable.enumDefaultValuePriority.PreferRow;
				optPreferColumn.Checked = false;
			}
		}

		private void cmdFVFont_Click(object sender, System.EventArgs e)
		{
			var dlg = new FontDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtFVValue.Font = dlg.Font;
		}

		private void cmdFVBackcolor_Click(object sender, System.EventArgs e)
		{
			var dlg = new ColorDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtFVValue.BackColor = dlg.Color;
		}

		private void cmdFVTextcolor_Click(object sender, System.EventArgs e)
		{
			var dlg = new ColorDialog();
			if (dlg.ShowDialog() == DialogResult.OK)
				txtFVValue.ForeColor = dlg.Color;
		}

		private void cmdFVSet_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Both coordinates are checked, X against MaxColumn and Y against MaxRow, and each
				// is also checked against 0. Any one failing shows the single field message.
				if (int.Parse(txtFVPosX.Text) > ustExample.MaxColumn | int.Parse(txtFVPosY.Text) > ustExample.MaxRow | int.Parse(txtFVPosX.Text) < 0 | int.Parse(txtFVPosY.Text) < 0)
				{
					MessageBox.Show("Field with this column and row ID doesn't exist.");
					return;
				}
			}
			catch (FormatException)
			{
				MessageBox.Show("Invalid column or row ID.");
				return;
			}
			// Unlike the default setters, this starts from a newly constructed field rather than
			// the cell's current value, so anything the four assignments below do not set stays at
			// its initial state.
			ABTools.UserControls.UserTable.structField tmp;
			tmp = new ABTools.UserControls.UserTable.structField();
			tmp.Backcolor = txtFVValue.BackColor;
			tmp.Text.Color = txtFVValue.ForeColor;
			tmp.Text.Font = txtFVValue.Font;
			tmp.Text.Text = txtFVValue.Text;
			ustExample.set_Value(int.Parse(txtFVPosX.Text), int.Parse(txtFVPosY.Text), tmp);
		}

		private void cmdFVUnset_Click(object sender, System.EventArgs e)
		{
			try
			{
				if (int.Parse(txtFVPosX.Text) > ustExample.MaxColumn | int.Parse(txtFVPosY.Text) > ustExample.MaxRow | int.Parse(txtFVPosX.Text) < 0 | int.Parse(txtFVPosY.Text) < 0)
				{
					MessageBox.Show("Field with this column and row ID doesn't exist.");
					return;
				}
			}
			catch (FormatException)
			{
				MessageBox.Show("Invalid column or row ID.");
				return;
			}
			// Writing a newly constructed field clears the cell at the checked position.
			ustExample.set_Value(int.Parse(txtFVPosX.Text), int.Parse(txtFVPosY.Text), new ABTools.UserControls.UserTable.structField());
		}

		/// <summary>
		/// Print position shared by the PrintPage calls of one job; BeginPrint sets both values to
		/// 0 so every new job starts at the beginning of the table.
		/// </summary>
		int intPrintPosX = 0;
		int intPrintPosY = 0;

		private void cmdPrintTable_Click(object sender, System.EventArgs e)
		{
			// Cancelling the print dialog returns here, before page setup is shown.
			if (PrintDialog.ShowDialog() != DialogResult.OK)
				return;
			// Printing starts only if the page setup dialog is confirmed too.
			if (PageSetupDialog.ShowDialog() == DialogResult.OK)
				PrintDocument.Print();
		}

		private void PrintDocument_BeginPrint(object sender, System.Drawing.Printing.PrintEventArgs e)
		{
			intPrintPosX = 0;
			intPrintPosY = 0;
		}

		private void PrintDocument_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
		{
			// printTable draws one page within the margin bounds and receives the position by ref,
			// so it can carry over where the next page begins. Its result tells the print system
			// whether to raise PrintPage again.
			e.HasMorePages = ustExample.printTable(e.Graphics, e.MarginBounds, ref intPrintPosX, ref intPrintPosY);
		}

		private void cmdSaveTable_Click(object sender, System.EventArgs e)
		{
			var dlg = new SaveFileDialog();
			// Five pairs of label and pattern. The extension of the chosen file name decides the
			// image format below, not the filter that is selected.
			dlg.Filter = "BMP images (*.bmp)|*.bmp|GIF images (*.gif)|*.gif|JPEG images (*.jpeg;*.jpg)|*.jpeg;*.jpg|PNG images (*.png)|*.png|TIFF images (*.tiff;*.tif)|*.tiff;*.tif";
			dlg.AddExtension = true;
			if (dlg.ShowDialog() == DialogResult.OK)
			{
				System.Drawing.Imaging.ImageFormat tmpFormat;
				// The extension is compared in lower case. Any other extension falls through to
				// BMP.
				string tmpExt = System.IO.Path.GetExtension(dlg.FileName).ToLowerInvariant();
				if (tmpExt == ".bmp")
					tmpFormat = System.Drawing.Imaging.ImageFormat.Bmp;
				else if (tmpExt == ".gif")
					tmpFormat = System.Drawing.Imaging.ImageFormat.Gif;
				else if (tmpExt == ".jpeg" || tmpExt == ".jpg")
					tmpFormat = System.Drawing.Imaging.ImageFormat.Jpeg;
				else if (tmpExt == ".png")
					tmpFormat = System.Drawing.Imaging.ImageFormat.Png;
				else if (tmpExt == ".tiff" || tmpExt == ".tif")
					tmpFormat = System.Drawing.Imaging.ImageFormat.Tiff;
				else
					tmpFormat = System.Drawing.Imaging.ImageFormat.Bmp;
				// The control writes the table image to the chosen path in the format picked from
				// the extension; for example, table.JPG gives .jpg, which maps to Jpeg.
				ustExample.saveTable(dlg.FileName, tmpFormat);
			}
		}
	}
}
