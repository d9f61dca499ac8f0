/*
 * Builds a monthly invoice window from the delivery rows in Form1's grid, prices them from a
 * comma-separated master file, and prints or previews the invoice. Form8_Load picks the invoice
 * month, fills the header through SAC, reads the master, and merges matching Form1 rows into
 * DataGridView1. It then totals the grid with Label4_Click and counts the pages. The user can add
 * or remove rows with a right click. Label4_Click must run after any such edit, because it removes
 * blank rows, re-enables printing and recounts pages. PrintButton_Click starts the job, and
 * PrintDocument1_PrintPage draws each page from shared paging fields and the hidden column 6
 * marks.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.IO;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Text;
using System.Windows.Forms;
namespace IOL_Kanri
{
	/// <summary>
	/// The form keeps all of its state in fields shared by the load code, the click handlers and
	/// the print callbacks; nothing is passed between them as arguments.
	/// </summary>
	[DesignerGenerated]
	public class Form8 : Form
	{
		private IContainer components;

		[AccessedThroughProperty("Label13")]
		private Label _Label13;

		[AccessedThroughProperty("ComboBox6")]
		private ComboBox _ComboBox6;

		[AccessedThroughProperty("Button1")]
		private Button _Button1;

		[AccessedThroughProperty("RadioButton2")]
		private RadioButton _RadioButton2;

		[AccessedThroughProperty("RadioButton1")]
		private RadioButton _RadioButton1;

		[AccessedThroughProperty("Label10")]
		private Label _Label10;

		[AccessedThroughProperty("Label9")]
		private Label _Label9;

		[AccessedThroughProperty("Label8")]
		private Label _Label8;

		[AccessedThroughProperty("DataGridView1")]
		private DataGridView _DataGridView1;

		[AccessedThroughProperty("Label4")]
		private Label _Label4;

		[AccessedThroughProperty("Label3")]
		private Label _Label3;

		[AccessedThroughProperty("Label2")]
		private Label _Label2;

		[AccessedThroughProperty("Label1")]
		private Label _Label1;

		[AccessedThroughProperty("PrintDialog1")]
		private PrintDialog _PrintDialog1;

		[AccessedThroughProperty("PrintDocument1")]
		private PrintDocument _PrintDocument1;

		[AccessedThroughProperty("PrintPreviewDialog1")]
		private PrintPreviewDialog _PrintPreviewDialog1;

		[AccessedThroughProperty("Label14")]
		private Label _Label14;

		[AccessedThroughProperty("Label11")]
		private Label _Label11;

		[AccessedThroughProperty("TextBox2")]
		private TextBox _TextBox2;

		[AccessedThroughProperty("CheckBox1")]
		private CheckBox _CheckBox1;

		[AccessedThroughProperty("Column1")]
		private DataGridViewTextBoxColumn _Column1;

		[AccessedThroughProperty("Column2")]
		private DataGridViewTextBoxColumn _Column2;

		[AccessedThroughProperty("Column3")]
		private DataGridViewTextBoxColumn _Column3;

		[AccessedThroughProperty("Column4")]
		private DataGridViewTextBoxColumn _Column4;

		[AccessedThroughProperty("Column5")]
		private DataGridViewTextBoxColumn _Column5;

		[AccessedThroughProperty("Column6")]
		private DataGridViewTextBoxColumn _Column6;

		[AccessedThroughProperty("Column7")]
		private DataGridViewTextBoxColumn _Column7;

		[AccessedThroughProperty("Column8")]
		private DataGridViewTextBoxColumn _Column8;

		[AccessedThroughProperty("TextBox1")]
		private TextBox _TextBox1;

		[AccessedThroughProperty("TextBox3")]
		private TextBox _TextBox3;

		[AccessedThroughProperty("ToolTip1")]
		private ToolTip _ToolTip1;

		[AccessedThroughProperty("Label5")]
		private Label _Label5;

		private string printingText;

		private int printingPosition;

		private Font printFont;

		/// <summary>
		/// Set to 98 in the constructor before IOL_Array is created, and so it gives that array its
		/// length.
		/// </summary>
		private int L_Max;

		/// <summary>
		/// "yyyy/MM" key of the month before the invoice month; Form1 rows from that month add
		/// their master price to the previous-month total in TextBox1.
		/// </summary>
		private string Invoice_DateP;

		/// <summary>
		/// "yyyy/MM" key of the invoice month, compared with the first seven characters of Form1's
		/// date column to pick the rows to bill.
		/// </summary>
		private string Invoice_Date;

		private string[] IOL_Array;

		/// <summary>
		/// Local .sac file in the Personal folder; SAC reads it in preference to FILE_PATH2.
		/// </summary>
		private string FILE_PATH1;

		/// <summary>
		/// A bare relative file name until SAC points it at the NAS folder, which happens only when
		/// that folder exists.
		/// </summary>
		private string FILE_PATH2;

		/// <summary>
		/// Local copy of the master file, kept in step with FILE_PATH6 by the copy rules in
		/// Form8_Load.
		/// </summary>
		private string FILE_PATH5;

		/// <summary>
		/// Replaced in Form8_Load by the master path in the NAS folder before it is read.
		/// </summary>
		private string FILE_PATH6;

		/// <summary>
		/// Monthly file on a fixed network share; it stays null when the share is absent, and the
		/// extra-row read then is skipped.
		/// </summary>
		private string FILE_PATH7;

		private string objFile;

		/// <summary>
		/// Path that SAC reads. It stays null when neither .sac file exists, and VB string
		/// comparison treats that null as empty.
		/// </summary>
		private string objFile2;

		/// <summary>
		/// Pages in one pass (invoice or copy), computed from the row count with FirstPage and
		/// SecondPage.
		/// </summary>
		private int intPageCnt;

		/// <summary>
		/// Current page, 1-based. It is shown in Label13 and is reset to 1 when the copy pass
		/// starts and when the job ends.
		/// </summary>
		private int intPageCnt1;

		/// <summary>
		/// Rows counted at load whose model cell is not DeepPink; it sets the first page count and
		/// gates the single-page branch in PrintPage.
		/// </summary>
		private int TotalPrint;

		/// <summary>
		/// Rows drawn so far in this job. PrintButton_Click resets it, so zero means the first page
		/// of a job is being drawn.
		/// </summary>
		private int intPrint;

		/// <summary>
		/// First grid row of the page being drawn.
		/// </summary>
		private int intStart;

		/// <summary>
		/// Last grid row of the page being drawn; after each page it is advanced by one and used as
		/// the start of the scan for the next page.
		/// </summary>
		private int intEnd;

		/// <summary>
		/// Row capacity of page 1, which also carries the totals block.
		/// </summary>
		private int FirstPage;

		/// <summary>
		/// Row capacity of every later page.
		/// </summary>
		private int SecondPage;

		/// <summary>
		/// Vertical lift of the table: 0 on page 1, and 50 on later pages, which have no totals
		/// block.
		/// </summary>
		private int Offset_V;

		private int Mode1;

		/// <summary>
		/// While Mode2 is 1, as the constructor sets it, Form8_Load may refresh the local master
		/// from the NAS copy.
		/// </summary>
		private int Mode2;

		/// <summary>
		/// True while the copy pages are drawn; rows marked 1 by the invoice pass then qualify
		/// again.
		/// </summary>
		private bool CopyPass;

		internal virtual Label Label13
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label13;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label13 = value;
			}
		}

		internal virtual ComboBox ComboBox6
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ComboBox6;
			}
			// Like the other event-bearing control properties, this setter detaches the handler
			// from the old control and attaches it to the new one, so the InitializeComponent
			// assignment is what wires the event.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler value2 = ComboBox6_TextChanged;
				ComboBox comboBox = _ComboBox6;
				if (comboBox != null)
				{
					comboBox.TextChanged -= value2;
				}
				_ComboBox6 = value;
				comboBox = _ComboBox6;
				if (comboBox != null)
				{
					comboBox.TextChanged += value2;
				}
			}
		}

		internal virtual Button Button1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Button1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler value2 = PrintButton_Click;
				Button button = _Button1;
				if (button != null)
				{
					button.Click -= value2;
				}
				_Button1 = value;
				button = _Button1;
				if (button != null)
				{
					button.Click += value2;
				}
			}
		}

		internal virtual RadioButton RadioButton2
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _RadioButton2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_RadioButton2 = value;
			}
		}

		internal virtual RadioButton RadioButton1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _RadioButton1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_RadioButton1 = value;
			}
		}

		internal virtual Label Label10
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label10;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label10 = value;
			}
		}

		internal virtual Label Label9
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label9;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label9 = value;
			}
		}

		internal virtual Label Label8
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label8;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label8 = value;
			}
		}

		internal virtual DataGridView DataGridView1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _DataGridView1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				DataGridViewCellMouseEventHandler value2 = DataGridView1_CellMouseClick;
				DataGridView dataGridView = _DataGridView1;
				if (dataGridView != null)
				{
					dataGridView.CellMouseClick -= value2;
				}
				_DataGridView1 = value;
				dataGridView = _DataGridView1;
				if (dataGridView != null)
				{
					dataGridView.CellMouseClick += value2;
				}
			}
		}

		internal virtual Label Label4
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label4;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler value2 = Label4_Click;
				Label label = _Label4;
				if (label != null)
				{
					label.Click -= value2;
				}
				_Label4 = value;
				label = _Label4;
				if (label != null)
				{
					label.Click += value2;
				}
			}
		}

		internal virtual Label Label3
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label3 = value;
			}
		}

		internal virtual Label Label2
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label2 = value;
			}
		}

		internal virtual Label Label1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler value2 = Label1_Click;
				Label label = _Label1;
				if (label != null)
				{
					label.Click -= value2;
				}
				_Label1 = value;
				label = _Label1;
				if (label != null)
				{
					label.Click += value2;
				}
			}
		}

		internal virtual PrintDialog PrintDialog1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _PrintDialog1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_PrintDialog1 = value;
			}
		}

		internal virtual PrintDocument PrintDocument1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _PrintDocument1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				PrintEventHandler value2 = PrintDocument1_EndPrint;
				PrintPageEventHandler value3 = PrintDocument1_PrintPage;
				PrintDocument printDocument = _PrintDocument1;
				if (printDocument != null)
				{
					printDocument.EndPrint -= value2;
					printDocument.PrintPage -= value3;
				}
				_PrintDocument1 = value;
				printDocument = _PrintDocument1;
				if (printDocument != null)
				{
					printDocument.EndPrint += value2;
					printDocument.PrintPage += value3;
				}
			}
		}

		internal virtual PrintPreviewDialog PrintPreviewDialog1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _PrintPreviewDialog1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_PrintPreviewDialog1 = value;
			}
		}

		internal virtual Label Label14
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label14;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label14 = value;
			}
		}

		internal virtual Label Label11
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label11;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label11 = value;
			}
		}

		internal virtual TextBox TextBox2
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _TextBox2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_TextBox2 = value;
			}
		}

		internal virtual CheckBox CheckBox1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _CheckBox1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_CheckBox1 = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn Column1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Column1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Column1 = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn Column2
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Column2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Column2 = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn Column3
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Column3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Column3 = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn Column4
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Column4;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Column4 = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn Column5
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Column5;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Column5 = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn Column6
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Column6;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Column6 = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn Column7
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Column7;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Column7 = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn Column8
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Column8;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Column8 = value;
			}
		}

		internal virtual TextBox TextBox1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _TextBox1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_TextBox1 = value;
			}
		}

		internal virtual TextBox TextBox3
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _TextBox3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_TextBox3 = value;
			}
		}

		internal virtual ToolTip ToolTip1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _ToolTip1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolTip1 = value;
			}
		}

		internal virtual Label Label5
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label5;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label5 = value;
			}
		}

		/// <summary>
		/// Hooks the form events, then presets the paging fields and file paths.
		/// InitializeComponent runs last, so its control assignments go through the wiring setters.
		/// </summary>
		public Form8()
		{
			Closing += Form8_Closing;
			Load += Form8_Load;
			Shown += MyForm_Shown;
			// L_Max must be set before the next line, which sizes IOL_Array from it.
			L_Max = 98;
			IOL_Array = new string[L_Max];
			FILE_PATH1 = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\IOL.sac";
			FILE_PATH2 = "IOL.sac";
			FILE_PATH5 = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\IOL.mst";
			// Only a placeholder: Form8_Load points this at the NAS folder before any use.
			FILE_PATH6 = "\\IOL.mst";
			intPageCnt = 0;
			intPageCnt1 = 1;
			TotalPrint = 0;
			intPrint = 0;
			intStart = 0;
			intEnd = 0;
			FirstPage = 32;
			SecondPage = 35;
			Offset_V = 0;
			Mode1 = 1;
			Mode2 = 1;
			InitializeComponent();
		}

		[DebuggerNonUserCode]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		/// <summary>
		/// Grid column indices used throughout: 0 date "M/dd", 1 model, 2 spec with " D", 3 unit
		/// price, 4 quantity, 5 amount, 6 hidden print mark (null, 1 invoice, 2 copy), and 7 a
		/// hidden spare.
		/// </summary>
		[DebuggerStepThrough]
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			DataGridViewCellStyle dataGridViewCellStyle = new DataGridViewCellStyle();
			DataGridViewCellStyle dataGridViewCellStyle2 = new DataGridViewCellStyle();
			ComponentResourceManager componentResourceManager = new ComponentResourceManager(typeof(Form8));
			Label13 = new Label();
			ComboBox6 = new ComboBox();
			Button1 = new Button();
			RadioButton2 = new RadioButton();
			RadioButton1 = new RadioButton();
			Label10 = new Label();
			Label9 = new Label();
			Label8 = new Label();
			DataGridView1 = new DataGridView();
			Column1 = new DataGridViewTextBoxColumn();
			Column2 = new DataGridViewTextBoxColumn();
			Column3 = new DataGridViewTextBoxColumn();
			Column4 = new DataGridViewTextBoxColumn();
			Column5 = new DataGridViewTextBoxColumn();
			Column6 = new DataGridViewTextBoxColumn();
			Column7 = new DataGridViewTextBoxColumn();
			Column8 = new DataGridViewTextBoxColumn();
			Label4 = new Label();
			Label3 = new Label();
			Label2 = new Label();
			Label1 = new Label();
			PrintDialog1 = new PrintDialog();
			PrintDocument1 = new System.Drawing.Printing.PrintDocument();
			PrintPreviewDialog1 = new PrintPreviewDialog();
			Label14 = new Label();
			Label11 = new Label();
			TextBox2 = new TextBox();
			CheckBox1 = new CheckBox();
			TextBox1 = new TextBox();
			TextBox3 = new TextBox();
			ToolTip1 = new ToolTip(components);
			Label5 = new Label();
			((System.ComponentModel.ISupportInitialize)DataGridView1).BeginInit();
			SuspendLayout();
			Label13.AutoSize = true;
			Label13.Font = new Font("ＭＳ Ｐ明朝", 11.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label13.Location = new Point(410, 4);
			Label13.Name = "Label13";
			Label13.Size = new Size(32, 15);
			Label13.TabIndex = 64;
			Label13.Text = "L13";
			ComboBox6.DropDownStyle = ComboBoxStyle.DropDownList;
			ComboBox6.FormattingEnabled = true;
			ComboBox6.Location = new Point(12, 6);
			ComboBox6.Name = "ComboBox6";
			ComboBox6.Size = new Size(220, 20);
			ComboBox6.TabIndex = 62;
			Button1.Location = new Point(503, 19);
			Button1.Name = "Button1";
			Button1.Size = new Size(50, 23);
			Button1.TabIndex = 54;
			Button1.Text = "Button1";
			Button1.UseVisualStyleBackColor = true;
			RadioButton2.AutoSize = true;
			RadioButton2.Location = new Point(533, 3);
			RadioButton2.Name = "RadioButton2";
			RadioButton2.Size = new Size(92, 16);
			RadioButton2.TabIndex = 53;
			RadioButton2.Text = "RadioButton2";
			RadioButton2.UseVisualStyleBackColor = true;
			RadioButton1.AutoSize = true;
			RadioButton1.Checked = true;
			RadioButton1.Location = new Point(494, 3);
			RadioButton1.Name = "RadioButton1";
			RadioButton1.Size = new Size(92, 16);
			RadioButton1.TabIndex = 52;
			RadioButton1.TabStop = true;
			RadioButton1.Text = "RadioButton1";
			RadioButton1.UseVisualStyleBackColor = true;
			Label10.AutoSize = true;
			Label10.Font = new Font("ＭＳ Ｐゴシック", 9f, FontStyle.Regular, GraphicsUnit.Point, 128);
			Label10.Location = new Point(326, 61);
			Label10.Name = "Label10";
			Label10.Size = new Size(197, 12);
			Label10.TabIndex = 50;
			Label10.Text = "東京都見本区架空町１丁目２番地３";
			Label9.AutoSize = true;
			Label9.Font = new Font("ＭＳ Ｐゴシック", 9f, FontStyle.Regular, GraphicsUnit.Point, 128);
			Label9.Location = new Point(371, 95);
			Label9.Name = "Label9";
			Label9.Size = new Size(116, 12);
			Label9.TabIndex = 49;
			Label9.Text = "(株) 出北オプティカル";
			Label8.AutoSize = true;
			Label8.Font = new Font("ＭＳ Ｐゴシック", 9f, FontStyle.Regular, GraphicsUnit.Point, 128);
			Label8.Location = new Point(88, 139);
			Label8.Name = "Label8";
			Label8.Size = new Size(396, 12);
			Label8.TabIndex = 48;
			Label8.Text = "請求明細を御確認のうえ、月末までに指定口座にお振り込みお願い致します。";
			DataGridView1.AllowUserToAddRows = false;
			DataGridView1.AllowUserToDeleteRows = false;
			DataGridView1.AllowUserToResizeColumns = false;
			DataGridView1.AllowUserToResizeRows = false;
			dataGridViewCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
			dataGridViewCellStyle.BackColor = System.Drawing.SystemColors.Control;
			dataGridViewCellStyle.Font = new System.Drawing.Font("MS UI Gothic", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
			dataGridViewCellStyle.ForeColor = System.Drawing.SystemColors.WindowText;
			dataGridViewCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight;
			dataGridViewCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
			dataGridViewCellStyle.WrapMode = DataGridViewTriState.True;
			DataGridView1.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle;
			DataGridView1.ColumnHeadersHeight = 21;
			DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
			DataGridView1.Columns.AddRange(Column1, Column2, Column3, Column4, Column5, Column6, Column7, Column8);
			dataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleCenter;
			dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window;
			dataGridViewCellStyle2.Font = new System.Drawing.Font("MS UI Gothic", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
			dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText;
			dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Window;
			dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText;
			dataGridViewCellStyle2.WrapMode = DataGridViewTriState.False;
			DataGridView1.DefaultCellStyle = dataGridViewCellStyle2;
			DataGridView1.Location = new Point(64, 159);
			DataGridView1.Name = "DataGridView1";
			DataGridView1.ReadOnly = true;
			DataGridView1.RowHeadersVisible = false;
			DataGridView1.RowTemplate.Height = 20;
			DataGridView1.ScrollBars = ScrollBars.Vertical;
			DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect;
			DataGridView1.Size = new Size(448, 23);
			DataGridView1.TabIndex = 45;
			Column1.HeaderText = "日付";
			Column1.Name = "Column1";
			Column1.SortMode = DataGridViewColumnSortMode.Programmatic;
			Column1.Width = 65;
			Column2.HeaderText = "商品型番";
			Column2.Name = "Column2";
			Column2.SortMode = DataGridViewColumnSortMode.Programmatic;
			Column3.HeaderText = "規格";
			Column3.Name = "Column3";
			Column3.SortMode = DataGridViewColumnSortMode.Programmatic;
			Column3.Width = 70;
			Column4.HeaderText = "単価";
			Column4.Name = "Column4";
			Column4.SortMode = DataGridViewColumnSortMode.Programmatic;
			Column4.Width = 85;
			Column5.HeaderText = "数量";
			Column5.Name = "Column5";
			Column5.SortMode = DataGridViewColumnSortMode.Programmatic;
			Column5.Width = 40;
			Column6.HeaderText = "金額";
			Column6.Name = "Column6";
			Column6.Width = 85;
			Column7.HeaderText = "印刷";
			Column7.Name = "Column7";
			Column7.ReadOnly = true;
			Column7.Visible = false;
			Column7.Width = 50;
			Column8.HeaderText = "予備";
			Column8.Name = "Column8";
			Column8.ReadOnly = true;
			Column8.Visible = false;
			Column8.Width = 50;
			Label4.AutoSize = true;
			Label4.BorderStyle = BorderStyle.FixedSingle;
			Label4.Font = new Font("ＭＳ Ｐゴシック", 14.25f, FontStyle.Regular, GraphicsUnit.Point, 128);
			Label4.Location = new Point(42, 79);
			Label4.Name = "Label4";
			Label4.Size = new Size(116, 21);
			Label4.TabIndex = 43;
			Label4.Text = "御請求金額：";
			ToolTip1.SetToolTip(Label4, "クリックして再計算");
			Label3.AutoSize = true;
			Label3.Font = new Font("ＭＳ Ｐゴシック", 12.75f, FontStyle.Underline, GraphicsUnit.Point, 128);
			Label3.Location = new Point(25, 52);
			Label3.Name = "Label3";
			Label3.Size = new Size(121, 17);
			Label3.TabIndex = 42;
			Label3.Text = "出北眼科　御中";
			Label2.AutoSize = true;
			Label2.Font = new Font("ＭＳ Ｐゴシック", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 128);
			Label2.Location = new Point(369, 40);
			Label2.Name = "Label2";
			Label2.Size = new Size(57, 13);
			Label2.TabIndex = 41;
			Label2.Text = "請求日 ：";
			Label1.AutoSize = true;
			Label1.Font = new Font("ＭＳ Ｐゴシック", 15.75f, FontStyle.Bold | FontStyle.Underline, GraphicsUnit.Point, 128);
			Label1.Location = new Point(258, 9);
			Label1.Name = "Label1";
			Label1.Size = new Size(76, 21);
			Label1.TabIndex = 40;
			Label1.Text = "請求書";
			PrintDialog1.UseEXDialog = true;
			PrintPreviewDialog1.AutoScrollMargin = new Size(0, 0);
			PrintPreviewDialog1.AutoScrollMinSize = new Size(0, 0);
			PrintPreviewDialog1.ClientSize = new Size(400, 300);
			PrintPreviewDialog1.Enabled = true;
			PrintPreviewDialog1.Icon = (System.Drawing.Icon)componentResourceManager.GetObject("PrintPreviewDialog1.Icon");
			PrintPreviewDialog1.Name = "PrintPreviewDialog1";
			PrintPreviewDialog1.Visible = false;
			Label14.AutoSize = true;
			Label14.Font = new Font("ＭＳ Ｐゴシック", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 128);
			Label14.Location = new Point(381, 23);
			Label14.Name = "Label14";
			Label14.Size = new Size(85, 13);
			Label14.TabIndex = 65;
			Label14.Text = "( 　　年　月分)";
			Label11.AutoSize = true;
			Label11.Font = new Font("ＭＳ Ｐゴシック", 9f, FontStyle.Regular, GraphicsUnit.Point, 128);
			Label11.Location = new Point(330, 79);
			Label11.Name = "Label11";
			Label11.Size = new Size(207, 12);
			Label11.TabIndex = 51;
			Label11.Text = "TEL 000-00-0000　FAX 000-00-0001";
			TextBox2.BackColor = Color.White;
			TextBox2.Font = new System.Drawing.Font("MS UI Gothic", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
			TextBox2.Location = new Point(213, 111);
			TextBox2.Name = "TextBox2";
			TextBox2.Size = new Size(150, 20);
			TextBox2.TabIndex = 69;
			TextBox2.Text = "当月入金額：";
			CheckBox1.AutoSize = true;
			CheckBox1.Checked = true;
			CheckBox1.CheckState = CheckState.Checked;
			CheckBox1.Location = new Point(455, 3);
			CheckBox1.Name = "CheckBox1";
			CheckBox1.Size = new Size(82, 16);
			CheckBox1.TabIndex = 70;
			CheckBox1.Text = "CheckBox1";
			CheckBox1.UseVisualStyleBackColor = true;
			TextBox1.BackColor = Color.White;
			TextBox1.Font = new System.Drawing.Font("MS UI Gothic", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
			TextBox1.Location = new Point(64, 111);
			TextBox1.Name = "TextBox1";
			TextBox1.Size = new Size(150, 20);
			TextBox1.TabIndex = 71;
			TextBox1.Text = "前月請求額：";
			TextBox3.BackColor = Color.White;
			TextBox3.Font = new System.Drawing.Font("MS UI Gothic", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
			TextBox3.Location = new Point(362, 111);
			TextBox3.Name = "TextBox3";
			TextBox3.Size = new Size(150, 20);
			TextBox3.TabIndex = 72;
			TextBox3.Text = "差引繰越額：";
			Label5.AutoSize = true;
			Label5.ForeColor = Color.MediumBlue;
			Label5.Location = new Point(60, 794);
			Label5.Name = "Label5";
			Label5.Size = new Size(474, 12);
			Label5.TabIndex = 73;
			Label5.Text = "※右クリックで行追加・行削除が可能です。行追加編集後は紫の請求合計額をクリックして再計算。";
			base.AutoScaleMode = AutoScaleMode.None;
			BackColor = Color.White;
			base.ClientSize = new Size(591, 814);
			Controls.Add(Label5);
			Controls.Add(TextBox3);
			Controls.Add(TextBox1);
			Controls.Add(TextBox2);
			Controls.Add(Label14);
			Controls.Add(Label13);
			Controls.Add(ComboBox6);
			Controls.Add(Button1);
			Controls.Add(RadioButton2);
			Controls.Add(RadioButton1);
			Controls.Add(Label11);
			Controls.Add(Label10);
			Controls.Add(Label9);
			Controls.Add(Label8);
			Controls.Add(DataGridView1);
			Controls.Add(Label4);
			Controls.Add(Label3);
			Controls.Add(Label2);
			Controls.Add(Label1);
			Controls.Add(CheckBox1);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			Name = "Form8";
			Text = "Form8";
			((System.ComponentModel.ISupportInitialize)DataGridView1).EndInit();
			ResumeLayout(false);
			PerformLayout();
		}

		/// <summary>
		/// Resets Form1's ComboBox3 to its first item whenever this window closes, whether after
		/// printing or not.
		/// </summary>
		private void Form8_Closing(object sender, EventArgs e)
		{
			My.MyProject.Forms.Form1.ComboBox3.SelectedIndex = 0;
		}

		/// <summary>
		/// Builds the invoice in a fixed order: header, invoice month, master prices, Form1 rows,
		/// optional extra rows, sort, total, page count and printer list. checked arithmetic makes
		/// any integer overflow throw.
		/// </summary>
		private void Form8_Load(object sender, EventArgs e)
		{
			Text = "IOL請求書印刷";
			checked
			{
				Location = new Point(1250, 110);
				Button1.Text = "印刷";
				Label3.Text = "";
				RadioButton1.Text = "QP";
				RadioButton2.Text = "PV";
				Label2.Text = "請求日：" + Conversions.ToString(DateAndTime.Now.Date);
				// Label4 and TextBox1 start as the bare number 0. TextBox1 collects previous-month
				// prices as a plain number until it is formatted near the end of this method.
				Label4.Text = Conversions.ToString(0);
				TextBox1.Text = Conversions.ToString(0);
				TextBox3.Text = "差引繰越額：\\0-";
				Label9.Text = "";
				Label10.Text = "";
				Label11.Text = "";
				Label13.Text = "";
				CheckBox1.Text = "控";
				// SAC fills the header only while Label3 is empty, which is why Label3 was just
				// cleared.
				SAC();
				// After the 25th the current month is billed; otherwise the previous month. For
				// example, on the 10th the invoice covers last month, and the "previous" month is
				// two months back. The upper bound of 32 always holds.
				if (DateAndTime.Now.Day > 25 && DateAndTime.Now.Day < 32)
				{
					Label14.Text = "( " + Conversions.ToString(DateAndTime.Now.Year) + "年" + Conversions.ToString(DateAndTime.Now.Month) + "月分 )";
					Invoice_Date = DateAndTime.Now.ToString("yyyy/MM");
					Invoice_DateP = DateAndTime.Now.AddMonths(-1).ToString("yyyy/MM");
					if (Directory.Exists("\\\\docserver.example\\share\\Doc\\在庫管理\\"))
					{
						FILE_PATH7 = "\\\\docserver.example\\share\\Doc\\在庫管理\\" + DateAndTime.Now.ToString("yyyy-MM") + ".con";
					}
				}
				else
				{
					Label14.Text = "( " + Conversions.ToString(DateAndTime.Now.AddMonths(-1).Year) + "年" + Conversions.ToString(DateAndTime.Now.AddMonths(-1).Month) + "月分 )";
					Invoice_Date = DateAndTime.Now.AddMonths(-1).ToString("yyyy/MM");
					Invoice_DateP = DateAndTime.Now.AddMonths(-2).ToString("yyyy/MM");
					if (Directory.Exists("\\\\docserver.example\\share\\Doc\\在庫管理\\"))
					{
						FILE_PATH7 = "\\\\docserver.example\\share\\Doc\\在庫管理\\" + DateAndTime.Now.AddMonths(-1).ToString("yyyy-MM") + ".con";
					}
				}
				List<string> productList = new List<string>();
				List<int> priceList = new List<int>();
				// Reassigned after SAC has already used FILE_PATH2, so this value has no effect on
				// the header lookup.
				FILE_PATH2 = My.MySettingsProperty.Settings.NAS + "\\IOL.imd";
				FILE_PATH6 = My.MySettingsProperty.Settings.NAS + "\\IOL.mst";
				string line;
				if (Operators.CompareString(My.MySettingsProperty.Settings.NAS, "", false) != 0 && (File.Exists(FILE_PATH5) || File.Exists(FILE_PATH6)))
				{
					FileInfo fileInfo = new FileInfo(FILE_PATH5);
					FileInfo fileInfo2 = new FileInfo(FILE_PATH6);
					// The local master is refreshed from the NAS copy when the NAS copy is longer,
					// or when there is no local copy. The NAS copy is restored from the local copy
					// only when it is missing and the local copy is over 99 bytes. The NAS copy is
					// read, or the local copy while the NAS has none.
					if (Mode2 == 1 && Operators.CompareString(Environment.GetFolderPath(Environment.SpecialFolder.Personal), My.MySettingsProperty.Settings.NAS, false) != 0 && File.Exists(FILE_PATH6) && fileInfo2.Length > 0L && (!File.Exists(FILE_PATH5) || fileInfo2.Length > fileInfo.Length))
					{
						File.Copy(FILE_PATH6, FILE_PATH5, true);
					}
					else if (!File.Exists(FILE_PATH6) && Directory.Exists(My.MySettingsProperty.Settings.NAS) && Operators.CompareString(Environment.GetFolderPath(Environment.SpecialFolder.Personal), My.MySettingsProperty.Settings.NAS, false) != 0 && File.Exists(FILE_PATH5) && fileInfo.Length > 99)
					{
						File.Copy(FILE_PATH5, FILE_PATH6, true);
					}
					// The NAS master is read when it exists, otherwise the local one. Lines are
					// decoded as Shift_JIS.
					StreamReader streamReader = new StreamReader(File.Exists(FILE_PATH6) ? FILE_PATH6 : FILE_PATH5, Encoding.GetEncoding("shift_jis"));
					// VB comparison treats a null line as empty, so reading stops at end of file
					// or at the first blank line, whichever comes first.
					for (line = streamReader.ReadLine(); Operators.CompareString(line, "", false) != 0; line = streamReader.ReadLine())
					{
						string[] fields = line.Split(',');
						// A product whose field 18 is empty is left out, so priceList stays in step
						// with productList and its rows keep the default price.
						if (Operators.CompareString(fields[18], null, false) != 0)
						{
							// Field 1 holds the model name matched against grid column 1; field 18
							// holds its integer price.
							productList.Add(fields[1]);
							priceList.Add(Conversions.ToInteger(fields[18]));
						}
					}
					streamReader.Close();
				}
				// DoubleBuffered is not public on DataGridView, so it is set through reflection to
				// reduce flicker as rows are added.
				PropertyInfo property = typeof(DataGridView).GetProperty("DoubleBuffered", BindingFlags.Instance | BindingFlags.NonPublic);
				property.SetValue(DataGridView1, true, null);
				DataGridView sourceGrid = My.MyProject.Forms.Form1.DataGridView1;
				// Each Form1 row whose column 8 is a ten-character date is billed in the invoice
				// month or priced into the previous-month total. Other rows are ignored.
				for (int i = 0; i < sourceGrid.RowCount; i++)
				{
					// Late-bound calls read Length and Substring(0, 7) of the cell value. A value
					// of the form yyyy/MM/dd matches when its "yyyy/MM" part equals Invoice_Date.
					if (Operators.ConditionalCompareObjectEqual(NewLateBinding.LateGet(sourceGrid.Rows[i].Cells[8].Value, null, "length", new object[0], null, null, null), 10, false) && Operators.ConditionalCompareObjectEqual(NewLateBinding.LateGet(sourceGrid.Rows[i].Cells[8].Value, null, "Substring", new object[2]
					{
						0,
						7
					}, null, null, null), Invoice_Date, false))
					{
						if (DataGridView1.RowCount == 0)
						{
							// A new row starts with a default unit price of 20600, quantity 1 and
							// amount 20600. Master prices replace these later, and the grid grows
							// 20 pixels per row.
							DataGridView1.Rows.Add(DateTime.Parse(Conversions.ToString(sourceGrid.Rows[i].Cells[8].Value)).ToString("M/dd"), sourceGrid.Rows[i].Cells[2].Value, Operators.ConcatenateObject(sourceGrid.Rows[i].Cells[4].Value, " D"), 20600, 1, 20600);
							DataGridView1.Height += 20;
						}
						else
						{
							int lastRow = DataGridView1.RowCount - 1;
							for (int j = 0; j <= lastRow; j++)
							{
								// A row with the same day, model and spec as an existing row is
								// merged into it: its quantity rises by 1 and its amount by 20600.
								// Two identical deliveries give quantity 2 and amount 41200.
								if (Operators.ConditionalCompareObjectEqual(DateTime.Parse(Conversions.ToString(sourceGrid.Rows[i].Cells[8].Value)).ToString("M/dd"), DataGridView1.Rows[j].Cells[0].Value, false) && Operators.ConditionalCompareObjectEqual(sourceGrid.Rows[i].Cells[2].Value, DataGridView1.Rows[j].Cells[1].Value, false) && Operators.ConditionalCompareObjectEqual(Operators.ConcatenateObject(sourceGrid.Rows[i].Cells[4].Value, " D"), DataGridView1.Rows[j].Cells[2].Value, false))
								{
									DataGridViewCell quantityCell = DataGridView1.Rows[j].Cells[4];
									quantityCell.Value = Operators.AddObject(quantityCell.Value, 1);
									DataGridViewCell amountCell = DataGridView1.Rows[j].Cells[5];
									amountCell.Value = Operators.AddObject(amountCell.Value, 20600);
									break;
								}
								// No existing row matched by the last index, so the delivery
								// becomes a new row. The loop bound was fixed before the add, so
								// the new row is not revisited.
								if (j == DataGridView1.RowCount - 1)
								{
									DataGridView1.Rows.Add(DateTime.Parse(Conversions.ToString(sourceGrid.Rows[i].Cells[8].Value)).ToString("M/dd"), sourceGrid.Rows[i].Cells[2].Value, Operators.ConcatenateObject(sourceGrid.Rows[i].Cells[4].Value, " D"), 20600, 1, 20600);
									DataGridView1.Height += 20;
								}
							}
						}
					}
					else if (Operators.ConditionalCompareObjectEqual(NewLateBinding.LateGet(sourceGrid.Rows[i].Cells[8].Value, null, "length", new object[0], null, null, null), 10, false) && Operators.ConditionalCompareObjectEqual(NewLateBinding.LateGet(sourceGrid.Rows[i].Cells[8].Value, null, "Substring", new object[2]
					{
						0,
						7
					}, null, null, null), Invoice_DateP, false))
					{
						// Each previous-month delivery adds the master price of every master entry
						// with the same model to TextBox1. A model with no entry adds nothing.
						for (int k = 0; k < productList.Count; k++)
						{
							if (Operators.ConditionalCompareObjectEqual(sourceGrid.Rows[i].Cells[2].Value, productList[k], false))
							{
								TextBox1.Text = Conversions.ToString(Conversions.ToDouble(TextBox1.Text) + priceList[k]);
							}
						}
					}
				}
				// Rows whose model is in the master take its price, and their amount becomes
				// quantity × price. A model listed more than once ends with the last listing's
				// price.
				for (int m = 0; m < productList.Count; m++)
				{
					for (int n = 0; n < DataGridView1.RowCount; n++)
					{
						if (Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[n].Cells[1].Value, productList[m], false))
						{
							DataGridView1.Rows[n].Cells[3].Value = priceList[m];
							DataGridView1.Rows[n].Cells[5].Value = Operators.MultiplyObject(DataGridView1.Rows[n].Cells[4].Value, priceList[m]);
						}
					}
				}
				// Only when Form1's Label13 shows one fixed clinic name and the monthly file
				// exists, rows from that file are appended. Field 3 is the model, 4 the spec and 5
				// the date.
				if (Operators.CompareString(My.MyProject.Forms.Form1.Label13.Text, "Solnofen Eye Clinic", false) == 0 && Operators.CompareString(FILE_PATH7, "", false) != 0 && File.Exists(FILE_PATH7))
				{
					StreamReader streamReader2 = new StreamReader(FILE_PATH7, Encoding.GetEncoding("shift_jis"));
					for (line = streamReader2.ReadLine(); Operators.CompareString(line, "", false) != 0; line = streamReader2.ReadLine())
					{
						string[] fields = line.Split(',');
						DateTime result;
						if (DateTime.TryParse(fields[5], out result))
						{
							// Models are priced by fixed rules: names containing either of two
							// prefixes, then three exact names. No amount is set here;
							// Label4_Click fills it as price × quantity.
							if (fields[3].Contains("ZCV"))
							{
								DataGridView1.Rows.Add(result.ToString("M/dd"), fields[3], fields[4] + " D", 30300, 1);
							}
							else if (fields[3].Contains("ZCW"))
							{
								DataGridView1.Rows.Add(result.ToString("M/dd"), fields[3], fields[4] + " D", 30300, 1);
							}
							else if (Operators.CompareString(fields[3], "ZA9003", false) == 0)
							{
								DataGridView1.Rows.Add(result.ToString("M/dd"), fields[3], fields[4] + " D", 20000, 1);
							}
							else if (Operators.CompareString(fields[3], "VA-60BB", false) == 0)
							{
								DataGridView1.Rows.Add(result.ToString("M/dd"), fields[3], fields[4] + " D", 26000, 1);
							}
							else if (Operators.CompareString(fields[3], "YA-60BBR", false) == 0)
							{
								DataGridView1.Rows.Add(result.ToString("M/dd"), fields[3], fields[4] + " D", 25000, 1);
							}
							else
							{
								// An unlisted model gets no price. Label4_Click then reports that
								// row as a data error and leaves the grid editable so a price can
								// be typed in.
								DataGridView1.Rows.Add(result.ToString("M/dd"), fields[3], fields[4] + " D", null, 1);
							}
							DataGridView1.Height += 20;
						}
						else
						{
							// A row whose date does not parse gets no date and no price, so it too
							// is flagged by Label4_Click.
							DataGridView1.Rows.Add(null, fields[3], fields[4], null, 1);
							DataGridView1.Height += 20;
						}
					}
					streamReader2.Close();
				}
				// Sorts by the "M/dd" text of column 0, which compares as strings.
				DataGridView1.Sort(DataGridView1.Columns[0], ListSortDirection.Ascending);
				// Computes the total, removes empty rows and formats prices before the page count
				// is taken.
				Label4_Click(null, null);
				// This must run before the next line: TextBox1 still holds a bare number here, and
				// the payment shown equals the previous month's total. For example, 41200 becomes
				// the prefix followed by \41,200-.
				TextBox2.Text = "当月入金額：\\" + string.Format("{0:#,0}-", Conversions.ToInteger(TextBox1.Text));
				TextBox1.Text = "前月請求額：\\" + string.Format("{0:#,0}-", Conversions.ToInteger(TextBox1.Text));
				if (DataGridView1.RowCount > 0)
				{
					for (int i = 0; i < DataGridView1.RowCount; i++)
					{
						// Rows whose model cell is painted DeepPink are not counted in TotalPrint
						// and keep their price text unformatted.
						if (DataGridView1.Rows[i].Cells[1].Style.BackColor != Color.DeepPink)
						{
							TotalPrint++;
							DataGridView1.Rows[i].Cells[3].Value = string.Format("{0:#,0}", DataGridView1.Rows[i].Cells[3].Value);
							DataGridView1.Rows[i].Cells[5].Value = string.Format("{0:#,0}", DataGridView1.Rows[i].Cells[5].Value);
						}
					}
				}
				if (TotalPrint > FirstPage)
				{
					// For example, 70 rows give 2 + (70 − 32 − 1) / 35 = 3 pages, and 67 rows 2.
					intPageCnt = 2 + (TotalPrint - FirstPage - 1) / SecondPage;
				}
				else
				{
					intPageCnt = 1;
				}
				Label13.Text = Conversions.ToString(intPageCnt1) + " / " + Conversions.ToString(intPageCnt);
				// Fills the printer list; the selection below is made by text.
				foreach (string printer in PrinterSettings.InstalledPrinters)
				{
					ComboBox6.Items.Add(printer);
				}
				System.Drawing.Printing.PrintDocument printDocument = new System.Drawing.Printing.PrintDocument();
				// On one fixed machine with the same clinic name, a fixed printer is preselected;
				// elsewhere the system default printer name is used.
				if (Operators.CompareString(My.MyProject.Forms.Form1.Label13.Text, "Solnofen Eye Clinic", false) == 0 && Operators.CompareString(Environment.MachineName, "office-pc.example", false) == 0)
				{
					ComboBox6.Text = "MF229dw (Jimu)";
				}
				else
				{
					ComboBox6.Text = printDocument.PrinterSettings.PrinterName;
				}
				// With no printers installed, printing is disabled entirely.
				if (ComboBox6.Items.Count == 0)
				{
					ComboBox6.Enabled = false;
					Button1.Enabled = false;
				}
				Cursor.Current = Cursors.Default;
				// The grid is 23 pixels plus 20 per row, so at 32 rows it would pass 640. It is
				// capped there and scrolls vertically, and the extra 16 pixels of width make room
				// for the scroll bar.
				if (DataGridView1.RowCount > 31)
				{
					DataGridView1.Height = 640;
					DataGridView1.Width += 16;
				}
			}
		}

		/// <summary>
		/// Fills the recipient, company, address and phone labels from the settings, with a fixed
		/// prompt for each empty setting. A matching .sac line then overrides them. Nothing happens
		/// unless Label3 is empty.
		/// </summary>
		private void SAC()
		{
			if (Operators.CompareString(Label3.Text, "", false) == 0)
			{
				if (Operators.CompareString(My.MySettingsProperty.Settings.Name, "Solnofen Eye Clinic", false) == 0)
				{
					Label3.Text = "医療法人社団 welmefen 出北眼科 御中";
				}
				else if (Operators.CompareString(My.MySettingsProperty.Settings.Name, "", false) != 0)
				{
					Label3.Text = My.MySettingsProperty.Settings.Name + " 御中";
				}
				else
				{
					Label3.Text = "初期設定を行って下さい";
				}
				if (Operators.CompareString(My.MySettingsProperty.Settings.Corp_Name, "", false) != 0)
				{
					Label9.Text = My.MySettingsProperty.Settings.Corp_Name;
				}
				else
				{
					Label9.Text = "初期設定を行って下さい";
				}
				if (Operators.CompareString(My.MySettingsProperty.Settings.Corp_Address, "", false) != 0)
				{
					Label10.Text = My.MySettingsProperty.Settings.Corp_Address;
				}
				else
				{
					Label10.Text = "初期設定を行って下さい";
				}
				if (Operators.CompareString(My.MySettingsProperty.Settings.Corp_Tel, "", false) != 0 && Operators.CompareString(My.MySettingsProperty.Settings.Corp_Fax, "", false) != 0)
				{
					Label11.Text = "TEL:" + My.MySettingsProperty.Settings.Corp_Tel + "　FAX:" + My.MySettingsProperty.Settings.Corp_Fax;
				}
				else
				{
					Label11.Text = "初期設定を行って下さい";
				}
				// The NAS .sac path is used only when the setting is non-empty and the folder
				// exists; otherwise FILE_PATH2 stays a relative name.
				if (Operators.CompareString(My.MySettingsProperty.Settings.NAS, "", false) != 0 && Directory.Exists(My.MySettingsProperty.Settings.NAS))
				{
					FILE_PATH2 = My.MySettingsProperty.Settings.NAS + "\\IOL.sac";
				}
				if (File.Exists(FILE_PATH1))
				{
					objFile2 = FILE_PATH1;
				}
				else if (File.Exists(FILE_PATH2))
				{
					objFile2 = FILE_PATH2;
				}
				// With neither file present, objFile2 is null and the read is skipped, leaving the
				// values taken from the settings.
				if (Operators.CompareString(objFile2, "", false) != 0 && File.Exists(objFile2))
				{
					StreamReader streamReader = new StreamReader(objFile2, Encoding.GetEncoding("shift_jis"));
					string line = streamReader.ReadLine();
					while (Operators.CompareString(line, "", false) != 0)
					{
						string[] fields = line.Split(',');
						// A line qualifies only with exactly six comma-separated fields (UBound 5)
						// and a first field containing Label9's current text. Label9 holds the
						// company name, or the prompt when none is set.
						if (Information.UBound(fields, 1) == 5 && fields[0].IndexOf(Label9.Text) > -1)
						{
							Label9.Text = fields[0];
							Label10.Text = fields[1];
							Label3.Text = "御発注元：" + My.MySettingsProperty.Settings.Corp_Name + " 様　　御担当者：" + My.MySettingsProperty.Settings.PIC_Name + " 様　　発注先：" + fields[4];
							Label11.Text = "TEL " + fields[2] + "　FAX " + fields[3];
							// Only the first matching line is used; the reader is closed before
							// the early return.
							streamReader.Close();
							return;
						}
						line = streamReader.ReadLine();
					}
					streamReader.Close();
				}
			}
		}

		/// <summary>
		/// Clears earlier print marks, configures the document, and then prints directly (QP) or
		/// shows the preview (PV). After success it unchecks Form1's CheckBox1 and closes this
		/// window. After an error it stays open.
		/// </summary>
		private void PrintButton_Click(object sender, EventArgs e)
		{
			checked
			{
				intPrint = 0;
				for (int i = 0; i < DataGridView1.RowCount; i++)
				{
					// PrintPage picks rows by their column 6 mark, so every mark must be cleared
					// before a new job.
					DataGridView1[6, i].Value = null;
				}
				// Clearing the current cell keeps a cell highlight from appearing anywhere while
				// the job runs.
				DataGridView1.CurrentCell = null;
				PrintDocument1.DefaultPageSettings.Margins = new Margins(10, 10, 10, 10);
				PrintDocument1.DefaultPageSettings.Landscape = false;
				PrintPreviewDialog1.Document = PrintDocument1;
				// The printer comes from the combo box text, so any name typed or preselected
				// there is used as given.
				PrintDocument1.PrinterSettings.PrinterName = ComboBox6.Text;
				PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen;
				PrintPreviewDialog1.Size = new Size(600, 900);
				if (RadioButton1.Checked)
				{
					try
					{
						PrintDocument1.Print();
					}
					catch (Exception)
					{
						MessageBox.Show("印刷がキャンセルされるなど、予期せぬ印刷エラーが発生しました", "印刷エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
						return;
					}
				}
				else if (RadioButton2.Checked)
				{
					try
					{
						PrintPreviewDialog1.ShowDialog();
						PrintPreviewDialog1.Dispose();
					}
					catch (Exception)
					{
						MessageBox.Show("印刷がキャンセルされるなど、予期せぬ印刷エラーが発生しました", "印刷エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
						PrintPreviewDialog1.Dispose();
						return;
					}
				}
				// Reached only when no exception was raised.
				My.MyProject.Forms.Form1.CheckBox1.Checked = false;
				Close();
			}
		}

		/// <summary>
		/// Clears the current cell once the window is visible, so no cell starts out selected.
		/// </summary>
		public void MyForm_Shown(object sender, EventArgs e)
		{
			DataGridView1.CurrentCell = null;
		}

		/// <summary>
		/// After real printing the preview dialog is disposed. When the document was rendered for
		/// preview, the dialog is kept for that preview. The print controller tells a preview apart:
		/// Mono gives every job the PrintAction PrintToFile.
		/// </summary>
		private void PrintDocument1_EndPrint(object sender, PrintEventArgs e)
		{
			if (!PrintDocument1.PrintController.IsPreview && !PrintPreviewDialog1.IsDisposed)
			{
				PrintPreviewDialog1.Dispose();
			}
		}

		/// <summary>
		/// Draws one printed page. Paging state lives in fields: intPageCnt1 is the current page
		/// (1-based), intStart/intEnd the row range, and column 6 of each row marks it printed (1
		/// on the invoice, 2 on the copy). When CheckBox1 is checked, the invoice pages are
		/// followed by a second pass, CopyPass, which prints the copy with CheckBox1 disabled.
		/// </summary>
		private void PrintDocument1_PrintPage(object sender, PrintPageEventArgs e)
		{
			checked
			{
				Pen pen = new Pen(Color.Black, 2f);
				Pen pen2 = new Pen(Color.Black, 1f);
				Pen pen3 = new Pen(Color.Black, 2f);
				// Each table row is 25 units high. Row r of a page has its text at 305 + 25r −
				// Offset_V and a rule at 300 + 25r − Offset_V, just above it.
				int rowHeight = 25;
				// CopyPass is set at the end of the invoice pages. CheckBox1.Enabled can't tell
				// the passes: Mono's modal preview disables the form, and so the check box.
				if (!CopyPass)
				{
					e.Graphics.DrawString(Label1.Text, new Font("メイリオ", 22f), Brushes.Black, 360f, 35f);
					e.Graphics.DrawLine(pen, 360, 70, 460, 70);
				}
				else
				{
					e.Graphics.DrawString("請求書(控)", new Font("メイリオ", 22f), Brushes.Black, 340f, 35f);
					e.Graphics.DrawLine(pen, 340, 70, 495, 70);
				}
				e.Graphics.DrawString(Label14.Text, new Font("メイリオ", 14f), Brushes.Black, 520f, 85f);
				e.Graphics.DrawString(Label2.Text, new Font("メイリオ", 12f), Brushes.Black, 515f, 115f);
				e.Graphics.DrawString(Label3.Text, new Font("メイリオ", 15f), Brushes.Black, 50f, 100f);
				e.Graphics.DrawLine(pen, 50, 125, 105 + Label3.Width, 125);
				e.Graphics.DrawString(Label10.Text, new Font("メイリオ", 10f), Brushes.Black, 475f, 140f);
				e.Graphics.DrawString(Label11.Text, new Font("メイリオ", 9f), Brushes.Black, 480f, 160f);
				e.Graphics.DrawString(Label9.Text, new Font("メイリオ", 10f), Brushes.Black, 520f, 180f);
				// The amount box, the three balance boxes and the notice are drawn only on page 1
				// of each pass.
				if (intPageCnt1 == 1)
				{
					e.Graphics.DrawString(Label4.Text, new Font("ＭＳ Ｐゴシック", 16f), Brushes.Black, 115f, 155f);
					e.Graphics.DrawRectangle(pen3, 100, 145, 270, 40);
					e.Graphics.DrawString(TextBox1.Text, new Font("ＭＳ Ｐゴシック", 13f), Brushes.Black, 110f, 210f);
					e.Graphics.DrawRectangle(pen, 100, 202, 200, 32);
					e.Graphics.DrawString(TextBox2.Text, new Font("ＭＳ Ｐゴシック", 13f), Brushes.Black, 310f, 210f);
					e.Graphics.DrawRectangle(pen, 300, 202, 200, 32);
					e.Graphics.DrawString(TextBox3.Text, new Font("ＭＳ Ｐゴシック", 13f), Brushes.Black, 515f, 210f);
					e.Graphics.DrawRectangle(pen, 500, 202, 190, 32);
					e.Graphics.DrawString(Label8.Text, new Font("ＭＳ Ｐ明朝", 10f), Brushes.Black, 155f, 250f);
				}
				// The "n / m" page number appears only when a pass has more than one page.
				if (intPageCnt > 1)
				{
					e.Graphics.DrawString(Conversions.ToString(intPageCnt1) + " / " + Conversions.ToString(intPageCnt), new Font("メイリオ", 14f), Brushes.Black, 630f, 45f);
				}
				if (intPageCnt1 == 1)
				{
					Offset_V = 0;
				}
				else
				{
					Offset_V = 50;
				}
				e.Graphics.DrawString("日付", new Font("ＭＳ Ｐゴシック", 11f), Brushes.Black, 145f, 282 - Offset_V);
				e.Graphics.DrawString("商品型番", new Font("ＭＳ Ｐゴシック", 10f), Brushes.Black, 230f, 282 - Offset_V);
				e.Graphics.DrawString("規格", new Font("ＭＳ Ｐゴシック", 11f), Brushes.Black, 335f, 282 - Offset_V);
				e.Graphics.DrawString("単価", new Font("ＭＳ Ｐゴシック", 11f), Brushes.Black, 425f, 282 - Offset_V);
				e.Graphics.DrawString("数量", new Font("ＭＳ Ｐゴシック", 11f), Brushes.Black, 510f, 282 - Offset_V);
				e.Graphics.DrawString("金額", new Font("ＭＳ Ｐゴシック", 11f), Brushes.Black, 600f, 282 - Offset_V);
				// A table of at most 32 rows fits on one page, so every page of either pass draws
				// all rows.
				if (TotalPrint > 0 && DataGridView1.RowCount <= FirstPage)
				{
					intStart = 0;
					intEnd = DataGridView1.RowCount - 1;
				}
				else
				{
					// Finds the first row from intEnd that is still unprinted in this pass: mark
					// null, or mark 1 while the copy is being drawn.
					for (int i = intEnd; i < DataGridView1.RowCount; i++)
					{
						if (Operators.ConditionalCompareObjectEqual(DataGridView1[6, i].Value, null, false) || (CopyPass && Operators.ConditionalCompareObjectEqual(DataGridView1[6, i].Value, 1, false)))
						{
							intStart = i;
							break;
						}
					}
					// The first page of each pass ends at row 31. Later pages take 35 rows, or
					// whatever remains. With 70 rows this gives rows 0–31, 32–66 and 67–69, since
					// (70 − 32) / 35 = 1 and (70 − 67) / 35 = 0.
					if (intPrint == 0 && DataGridView1.RowCount > FirstPage)
					{
						intEnd = FirstPage - 1;
					}
					else if (intPageCnt1 == 1)
					{
						intEnd = FirstPage - 1;
					}
					else if ((DataGridView1.RowCount - intStart) / SecondPage > 0)
					{
						intEnd = intStart + SecondPage - 1;
					}
					else
					{
						intEnd = DataGridView1.RowCount - 1;
					}
				}
				int drawn = 0;
				// Rows that do not qualify are skipped without advancing drawn, so the drawn rows
				// stay packed.
				for (int i = intStart; i <= intEnd; i++)
				{
					if (Operators.ConditionalCompareObjectEqual(DataGridView1[6, i].Value, null, false) || (CopyPass && Operators.ConditionalCompareObjectEqual(DataGridView1[6, i].Value, 1, false)))
					{
						e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[0].Value), new Font("ＭＳ Ｐ明朝", 12f), Brushes.Black, 140f, drawn * rowHeight - Offset_V + 305);
						e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[1].Value), new Font("ＭＳ Ｐ明朝", 12f), Brushes.Black, 225f, drawn * rowHeight - Offset_V + 305);
						e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[2].Value), new Font("ＭＳ Ｐ明朝", 12f), Brushes.Black, 325f, drawn * rowHeight - Offset_V + 305);
						e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[3].Value), new Font("ＭＳ Ｐ明朝", 12f), Brushes.Black, 415f, drawn * rowHeight - Offset_V + 305);
						e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[4].Value), new Font("ＭＳ Ｐ明朝", 12f), Brushes.Black, 520f, drawn * rowHeight - Offset_V + 305);
						e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[5].Value), new Font("ＭＳ Ｐ明朝", 12f), Brushes.Black, 590f, drawn * rowHeight - Offset_V + 305);
						drawn++;
						// The rule above the first row is thick, separating it from the column
						// headings; the later rules are thin.
						if (drawn == 1)
						{
							e.Graphics.DrawLine(pen3, 115, 275 + drawn * rowHeight - Offset_V, 675, 275 + drawn * rowHeight - Offset_V);
						}
						else
						{
							e.Graphics.DrawLine(pen2, 115, 275 + drawn * rowHeight - Offset_V, 675, 275 + drawn * rowHeight - Offset_V);
						}
						intPrint++;
						if (!CopyPass)
						{
							// The mark records which pass drew the row, so the copy pass draws
							// rows marked 1 again but never reprints rows marked 2.
							DataGridView1[6, i].Value = 1;
						}
						else
						{
							DataGridView1[6, i].Value = 2;
						}
					}
				}
				// The frame and the column dividers cover the page's row range plus a 30-unit
				// heading band.
				e.Graphics.DrawRectangle(pen3, 115, 275 - Offset_V, 560, (intEnd - intStart + 1) * rowHeight + 30);
				e.Graphics.DrawLine(pen2, 205, 275 - Offset_V, 205, 275 + (intEnd - intStart + 1) * rowHeight - Offset_V + 30);
				e.Graphics.DrawLine(pen2, 305, 275 - Offset_V, 305, 275 + (intEnd - intStart + 1) * rowHeight - Offset_V + 30);
				e.Graphics.DrawLine(pen2, 395, 275 - Offset_V, 395, 275 + (intEnd - intStart + 1) * rowHeight - Offset_V + 30);
				e.Graphics.DrawLine(pen2, 495, 275 - Offset_V, 495, 275 + (intEnd - intStart + 1) * rowHeight - Offset_V + 30);
				e.Graphics.DrawLine(pen2, 560, 275 - Offset_V, 560, 275 + (intEnd - intStart + 1) * rowHeight - Offset_V + 30);
				// Moves to the next page of the current pass; the scan for the next page starts at
				// the row after the last one drawn.
				if (intPageCnt1 < intPageCnt)
				{
					intPageCnt1++;
					intEnd++;
					e.HasMorePages = true;
				}
				else if (intPageCnt1 == intPageCnt && CheckBox1.Checked && !CopyPass)
				{
					CheckBox1.Enabled = false;
					CopyPass = true;
					intPageCnt1 = 0;
					intEnd = -1;
					intPageCnt1++;
					intEnd++;
					e.HasMorePages = true;
				}
				else if (intPageCnt1 < intPageCnt && CopyPass)
				{
					intPageCnt1++;
					intEnd++;
					e.HasMorePages = true;
				}
				else
				{
					// The job is over: the next one, from the preview too, starts again with the
					// invoice pass and no row marked.
					CheckBox1.Enabled = true;
					CopyPass = false;
					for (int i = 0; i < DataGridView1.RowCount; i++)
					{
						DataGridView1[6, i].Value = null;
					}
					intPageCnt1 = 1;
					intEnd = 0;
					e.HasMorePages = false;
				}
			}
		}

		/// <summary>
		/// Toggles editing of the grid. In read-only mode the selection colours match the normal
		/// cell colours, so the selection is invisible.
		/// </summary>
		private void Label1_Click(object sender, EventArgs e)
		{
			if (DataGridView1.ReadOnly)
			{
				DataGridView1.ReadOnly = false;
				DataGridView1.DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.HighlightText);
				DataGridView1.DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.Highlight);
			}
			else
			{
				DataGridView1.ReadOnly = true;
				DataGridView1.DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.ControlText);
				DataGridView1.DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.Window);
			}
		}

		/// <summary>
		/// Disables printing for a printer whose name contains a fixed marker text after its first
		/// character; a match at index 0 does not count.
		/// </summary>
		private void ComboBox6_TextChanged(object sender, EventArgs e)
		{
			if (ComboBox6.Text.IndexOf("リダイレクト") > 0)
			{
				Button1.Enabled = false;
			}
			else
			{
				Button1.Enabled = true;
			}
		}

		/// <summary>
		/// A right click on a cell offers row edits. Header clicks have a negative index and are
		/// ignored.
		/// </summary>
		public void DataGridView1_CellMouseClick(object sender, DataGridViewCellMouseEventArgs e)
		{
			checked
			{
				if (e.Button == MouseButtons.Right && e.ColumnIndex >= 0 && e.RowIndex >= 0)
				{
					DialogResult dialogResult;
					// A row without a date is treated as blank and is offered only for deletion,
					// followed by a recount.
					if (Operators.ConditionalCompareObjectEqual(DataGridView1[0, e.RowIndex].Value, null, false))
					{
						dialogResult = MessageBox.Show("請求書の空白行を削除しますか？", "行削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
						if (dialogResult == DialogResult.Yes)
						{
							DataGridView1.Rows.RemoveAt(e.RowIndex);
							DataGridView1.Height -= 20;
							Label4_Click(null, null);
						}
						return;
					}
					// Yes inserts an empty row below the clicked one, No asks to delete it, and
					// Cancel does nothing.
					dialogResult = MessageBox.Show("請求書に 「行追加」 または 「行削除」 を行いますか？\r\n「はい」\t\tは 行追加\r\n「いいえ」\t\tは 行削除\r\n「キャンセル」\tは 中止", "行追加・行削除確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
					if (dialogResult == DialogResult.Yes)
					{
						// After an insert, the total is shown in purple and printing stays off
						// until Label4_Click recalculates, and the grid becomes editable for the
						// new row.
						DataGridView1.Rows.Insert(e.RowIndex + 1);
						DataGridView1.Height += 20;
						Label4.ForeColor = Color.White;
						Label4.BackColor = Color.MediumPurple;
						Button1.Enabled = false;
						DataGridView1.ReadOnly = false;
					}
					else if (dialogResult == DialogResult.No)
					{
						if (Operators.ConditionalCompareObjectEqual(DataGridView1[0, e.RowIndex].Value, null, false))
						{
							DataGridView1.Rows.RemoveAt(e.RowIndex);
							DataGridView1.Height -= 20;
							Label4_Click(null, null);
						}
						else
						{
							// The confirmation shows the row's date, model, spec and quantity,
							// with No as the default button.
							dialogResult = MessageBox.Show(Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(DataGridView1[0, e.RowIndex].Value, " 請求分の　"), DataGridView1[1, e.RowIndex].Value), "　"), DataGridView1[2, e.RowIndex].Value), " D　"), DataGridView1[4, e.RowIndex].Value), "枚"), "\r\n"), "を削除しますか？")), "行削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
							if (dialogResult == DialogResult.Yes)
							{
								DataGridView1.Rows.RemoveAt(e.RowIndex);
								DataGridView1.Height -= 20;
								Label4_Click(null, null);
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Recomputes the total from unit price × quantity, removes fully empty rows, and stops
		/// with an error at the first partly filled row. It then formats the prices, re-enables
		/// printing and recounts pages.
		/// </summary>
		private void Label4_Click(object sender, EventArgs e)
		{
			checked
			{
				Label4.Text = Conversions.ToString(0);
				if (DataGridView1.RowCount > 0)
				{
					// Moving the current cell ends any cell edit still in progress, so the typed
					// values are in the cells before they are summed.
					DataGridView1.CurrentCell = DataGridView1[0, 0];
				}
				DataGridView1.ClearSelection();
				int lastRow = DataGridView1.RowCount - 1;
				int loopEnd = lastRow;
				for (int i = 0; i <= loopEnd; i++)
				{
					// Rows are removed inside the loop. lastRow shrinks as they go, but the loop limit
					// was fixed at the start, so this break stops the loop from reading past the
					// end.
					if (i > lastRow)
					{
						break;
					}
					// A row with both price and quantity adds their product: a price of 20600 and
					// quantity 2 add 41200. A missing amount is filled with the same product.
					if (Operators.ConditionalCompareObjectNotEqual(DataGridView1.Rows[i].Cells[3].Value, null, false) && Operators.ConditionalCompareObjectNotEqual(DataGridView1.Rows[i].Cells[4].Value, null, false))
					{
						Label4.Text = Conversions.ToString(Operators.AddObject(Label4.Text, Operators.MultiplyObject(DataGridView1.Rows[i].Cells[3].Value, DataGridView1.Rows[i].Cells[4].Value)));
						if (Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[5].Value, null, false))
						{
							DataGridView1.Rows[i].Cells[5].Value = Operators.MultiplyObject(DataGridView1.Rows[i].Cells[3].Value, DataGridView1.Rows[i].Cells[4].Value);
						}
					}
					else if (Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[0].Value, null, false) && Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[1].Value, null, false) && Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[2].Value, null, false) && Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[3].Value, null, false) && Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[4].Value, null, false))
					{
						DataGridView1.Rows.RemoveAt(i);
						DataGridView1.Height -= 20;
						i--;
						lastRow--;
					}
					else if (!(!Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[0].Value, null, false) && !Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[1].Value, null, false) && !Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[2].Value, null, false) && !Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[3].Value, null, false)) || Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i].Cells[4].Value, null, false))
					{
						Label4.Text = "データエラー";
						MessageBox.Show(Conversions.ToString(i + 1) + " 行目の入力データに不備があります。確認して下さい。", "不正データ入力", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
						DataGridView1.ReadOnly = false;
						return;
					}
				}
				if (DataGridView1.RowCount > 0)
				{
					for (int i = 0; i < DataGridView1.RowCount; i++)
					{
						// Cells with no comma are reformatted with thousands separators, for
						// example 20600 to "20,600". Cells already formatted are left alone.
						if (Operators.ConditionalCompareObjectNotEqual(DataGridView1.Rows[i].Cells[3].Value, null, false) && !Conversions.ToString(DataGridView1.Rows[i].Cells[3].Value).Contains(","))
						{
							DataGridView1.Rows[i].Cells[3].Value = Strings.Format(Conversions.ToInteger(DataGridView1.Rows[i].Cells[3].Value), "#,#");
						}
						if (Operators.ConditionalCompareObjectNotEqual(DataGridView1.Rows[i].Cells[5].Value, null, false) && !Conversions.ToString(DataGridView1.Rows[i].Cells[5].Value).Contains(","))
						{
							DataGridView1.Rows[i].Cells[5].Value = Strings.Format(DataGridView1.Rows[i].Cells[5].Value, "#,#");
						}
					}
				}
				// The accumulated number becomes the display text with a yen sign and trailing
				// dash, for example \41,200-.
				Label4.Text = "御請求金額： \\" + string.Format("{0:#,0}-", Conversions.ToInteger(Label4.Text));
				Label4.ForeColor = Color.Empty;
				Label4.BackColor = Color.Empty;
				Button1.Enabled = true;
				// The page count follows the rows that an insert or a delete has left.
				intPageCnt = DataGridView1.RowCount > FirstPage ? 2 + (DataGridView1.RowCount - FirstPage - 1) / SecondPage : 1;
				Label13.Text = Conversions.ToString(intPageCnt1) + " / " + Conversions.ToString(intPageCnt);
			}
		}
	}
}
