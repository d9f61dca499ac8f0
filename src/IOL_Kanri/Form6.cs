#pragma warning disable 0618
namespace IOL_Kanri
{
  using System;
  using System.Collections.Generic;
  using System.Drawing;
  using System.Drawing.Printing;
  using System.Reflection;
  using Microsoft.VisualBasic;
  using Microsoft.VisualBasic.CompilerServices;
  using My;
  using My.Resources;
  using System.Runtime.CompilerServices;
  using System.Diagnostics;
  using System.Windows.Forms;
  using System.ComponentModel;

  [DesignerGenerated()]
  public partial class Form6 : System.Windows.Forms.Form
  {

    /// <summary>
    /// Closing and Load are hooked before InitializeComponent. The control and print handlers are
    /// hooked as InitializeComponent assigns each control through its property.
    /// </summary>
    public Form6()
        {
            Closing += new System.ComponentModel.CancelEventHandler(Form6_Close);
            Load += new System.EventHandler(this.Form6_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form6_FormClosing);
            this.Shown += new System.EventHandler(this.MyForm_Shown);
            // intPageCnt1 is the 1-based page being printed. The page total, row range and
            // counters start at zero until Form6_Load counts the rows.
            intPageCnt = 0;
            intPageCnt1 = 1;
            TotalPrint = 0;
            intPrint = 0;
            intStart = 0;
            intEnd = 0;
            this.InitializeComponent();
        }
    /// <summary>
    /// Disposes the designer's component container when there is one, and the finally block hands
    /// off to the base class even if that throws.
    /// </summary>
    [DebuggerNonUserCode()]
    protected override void Dispose(bool disposing)
    {
      try
      {
        if (disposing && components != null)
          components.Dispose();
      }
      finally
      {
        base.Dispose(disposing);
      }
    }

    //Windows フォーム デザイナで必要です。
    private System.ComponentModel.IContainer components;

    /// <summary>
    /// Each control field below is reached through the property of the same name. Where a setter
    /// hooks an event, assigning a control first removes the handler from the previous one, so
    /// reassigning the same control does not attach the handler twice.
    /// </summary>
    [AccessedThroughProperty("CheckBox1")]
    private System.Windows.Forms.CheckBox _CheckBox1;

    [AccessedThroughProperty("Label3")]
    private System.Windows.Forms.Label _Label3;

    [AccessedThroughProperty("RadioButton1")]
    private System.Windows.Forms.RadioButton _RadioButton1;

    [AccessedThroughProperty("PrintDocument1")]
    private System.Drawing.Printing.PrintDocument _PrintDocument1;

    [AccessedThroughProperty("PrintPreviewDialog1")]
    private System.Windows.Forms.PrintPreviewDialog _PrintPreviewDialog1;

    [AccessedThroughProperty("PrintDialog1")]
    private System.Windows.Forms.PrintDialog _PrintDialog1;

    [AccessedThroughProperty("Label2")]
    private System.Windows.Forms.Label _Label2;

    [AccessedThroughProperty("PictureBox1")]
    private System.Windows.Forms.PictureBox _PictureBox1;

    [AccessedThroughProperty("Button1")]
    private System.Windows.Forms.Button _Button1;

    [AccessedThroughProperty("Label1")]
    private System.Windows.Forms.Label _Label1;

    [AccessedThroughProperty("DataGridView1")]
    private System.Windows.Forms.DataGridView _DataGridView1;

    [AccessedThroughProperty("RadioButton2")]
    private System.Windows.Forms.RadioButton _RadioButton2;

    [AccessedThroughProperty("ComboBox6")]
    private System.Windows.Forms.ComboBox _ComboBox6;

    [AccessedThroughProperty("Label4")]
    private System.Windows.Forms.Label _Label4;

    [AccessedThroughProperty("Button2")]
    private System.Windows.Forms.Button _Button2;

    [AccessedThroughProperty("Button3")]
    private System.Windows.Forms.Button _Button3;

    [AccessedThroughProperty("Label5")]
    private System.Windows.Forms.Label _Label5;

    [AccessedThroughProperty("Label6")]
    private System.Windows.Forms.Label _Label6;

    [AccessedThroughProperty("Label7")]
    private System.Windows.Forms.Label _Label7;

    [AccessedThroughProperty("Label8")]
    private System.Windows.Forms.Label _Label8;

    [AccessedThroughProperty("Label9")]
    private System.Windows.Forms.Label _Label9;

    [AccessedThroughProperty("Label10")]
    private System.Windows.Forms.Label _Label10;

    [AccessedThroughProperty("Label11")]
    private System.Windows.Forms.Label _Label11;

    [AccessedThroughProperty("Column1")]
    private System.Windows.Forms.DataGridViewTextBoxColumn _Column1;

    [AccessedThroughProperty("Column2")]
    private System.Windows.Forms.DataGridViewTextBoxColumn _Column2;

    [AccessedThroughProperty("Column3")]
    private System.Windows.Forms.DataGridViewTextBoxColumn _Column3;

    [AccessedThroughProperty("Column4")]
    private System.Windows.Forms.DataGridViewTextBoxColumn _Column4;

    [AccessedThroughProperty("Column5")]
    private System.Windows.Forms.DataGridViewTextBoxColumn _Column5;

    [AccessedThroughProperty("Column6")]
    private System.Windows.Forms.DataGridViewTextBoxColumn _Column6;

    [AccessedThroughProperty("Column7")]
    private System.Windows.Forms.DataGridViewTextBoxColumn _Column7;

    [AccessedThroughProperty("Label12")]
    private System.Windows.Forms.Label _Label12;

    //メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
    //Windows フォーム デザイナを使用して変更できます。  
    //コード エディタを使用して変更しないでください。
    [DebuggerStepThrough()]
    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form6));
      System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle6 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle7 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle8 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle9 = new System.Windows.Forms.DataGridViewCellStyle();
      CheckBox1 = new System.Windows.Forms.CheckBox();
      Label3 = new System.Windows.Forms.Label();
      RadioButton1 = new System.Windows.Forms.RadioButton();
      PrintDocument1 = new System.Drawing.Printing.PrintDocument();
      PrintPreviewDialog1 = new System.Windows.Forms.PrintPreviewDialog();
      PrintDialog1 = new System.Windows.Forms.PrintDialog();
      Label2 = new System.Windows.Forms.Label();
      PictureBox1 = new System.Windows.Forms.PictureBox();
      Button1 = new System.Windows.Forms.Button();
      Label1 = new System.Windows.Forms.Label();
      DataGridView1 = new System.Windows.Forms.DataGridView();
      Column1 = new System.Windows.Forms.DataGridViewTextBoxColumn();
      Column2 = new System.Windows.Forms.DataGridViewTextBoxColumn();
      Column3 = new System.Windows.Forms.DataGridViewTextBoxColumn();
      Column4 = new System.Windows.Forms.DataGridViewTextBoxColumn();
      Column5 = new System.Windows.Forms.DataGridViewTextBoxColumn();
      Column6 = new System.Windows.Forms.DataGridViewTextBoxColumn();
      Column7 = new System.Windows.Forms.DataGridViewTextBoxColumn();
      RadioButton2 = new System.Windows.Forms.RadioButton();
      ComboBox6 = new System.Windows.Forms.ComboBox();
      Label4 = new System.Windows.Forms.Label();
      Button2 = new System.Windows.Forms.Button();
      Button3 = new System.Windows.Forms.Button();
      Label5 = new System.Windows.Forms.Label();
      Label6 = new System.Windows.Forms.Label();
      Label7 = new System.Windows.Forms.Label();
      Label8 = new System.Windows.Forms.Label();
      Label9 = new System.Windows.Forms.Label();
      Label10 = new System.Windows.Forms.Label();
      Label11 = new System.Windows.Forms.Label();
      Label12 = new System.Windows.Forms.Label();
      ((System.ComponentModel.ISupportInitialize)PictureBox1).BeginInit();
      ((System.ComponentModel.ISupportInitialize)DataGridView1).BeginInit();
      this.SuspendLayout();
      //
      //CheckBox1
      //
      CheckBox1.AutoSize = true;
      CheckBox1.Enabled = false;
      CheckBox1.Location = new System.Drawing.Point(39, 28);
      CheckBox1.Name = "CheckBox1";
      CheckBox1.Size = new System.Drawing.Size(82, 16);
      CheckBox1.TabIndex = 26;
      CheckBox1.Text = "CheckBox1";
      CheckBox1.UseVisualStyleBackColor = true;
      //
      //Label3
      //
      Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
      Label3.Location = new System.Drawing.Point(420, 46);
      Label3.Name = "Label3";
      Label3.Size = new System.Drawing.Size(240, 2);
      Label3.TabIndex = 23;
      Label3.Text = "Label3";
      //
      //RadioButton1
      //
      RadioButton1.AutoSize = true;
      RadioButton1.Checked = true;
      RadioButton1.Location = new System.Drawing.Point(809, 15);
      RadioButton1.Name = "RadioButton1";
      RadioButton1.Size = new System.Drawing.Size(92, 16);
      RadioButton1.TabIndex = 24;
      RadioButton1.TabStop = true;
      RadioButton1.Text = "RadioButton1";
      RadioButton1.UseVisualStyleBackColor = true;
      //
      //PrintPreviewDialog1
      //
      PrintPreviewDialog1.AutoScrollMargin = new System.Drawing.Size(0, 0);
      PrintPreviewDialog1.AutoScrollMinSize = new System.Drawing.Size(0, 0);
      PrintPreviewDialog1.ClientSize = new System.Drawing.Size(400, 300);
      PrintPreviewDialog1.Enabled = true;
      PrintPreviewDialog1.Icon = (System.Drawing.Icon)resources.GetObject("PrintPreviewDialog1.Icon");
      PrintPreviewDialog1.Name = "PrintPreviewDialog1";
      PrintPreviewDialog1.Visible = false;
      //
      //PrintDialog1
      //
      PrintDialog1.UseEXDialog = true;
      //
      //Label2
      //
      Label2.AutoSize = true;
      Label2.Font = new System.Drawing.Font("Times New Roman", 12.75f, FontStyle.Italic, GraphicsUnit.Point, (byte)(0));
      Label2.Location = new System.Drawing.Point(889, 24);
      Label2.Name = "Label2";
      Label2.Size = new System.Drawing.Size(58, 19);
      Label2.TabIndex = 22;
      Label2.Text = "Label2";
      //
      //PictureBox1
      //
      PictureBox1.Location = new System.Drawing.Point(851, 18);
      PictureBox1.Name = "PictureBox1";
      PictureBox1.Size = new System.Drawing.Size(30, 30);
      PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
      PictureBox1.TabIndex = 21;
      PictureBox1.TabStop = false;
      //
      //Button1
      //
      Button1.Enabled = false;
      Button1.Location = new System.Drawing.Point(748, 23);
      Button1.Name = "Button1";
      Button1.Size = new System.Drawing.Size(50, 23);
      Button1.TabIndex = 20;
      Button1.Text = "Button1";
      Button1.UseVisualStyleBackColor = true;
      //
      //Label1
      //
      Label1.AutoSize = true;
      Label1.Font = new System.Drawing.Font("MS UI Gothic", 21.75f, FontStyle.Regular, GraphicsUnit.Point, (byte)(128));
      Label1.Location = new System.Drawing.Point(421, 14);
      Label1.Name = "Label1";
      Label1.Size = new System.Drawing.Size(93, 29);
      Label1.TabIndex = 19;
      Label1.Text = "Label1";
      //
      //DataGridView1
      //
      DataGridView1.AllowUserToAddRows = false;
      DataGridView1.AllowUserToDeleteRows = false;
      DataGridView1.AllowUserToResizeColumns = false;
      DataGridView1.AllowUserToResizeRows = false;
      DataGridViewCellStyle1.BackColor = System.Drawing.Color.White;
      DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1;
      DataGridView1.BackgroundColor = System.Drawing.Color.White;
      DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single;
      DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
      DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control;
      DataGridViewCellStyle2.Font = new System.Drawing.Font("MS UI Gothic", 12.0f, FontStyle.Bold, GraphicsUnit.Point, (byte)(128));
      DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText;
      DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
      DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
      DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
      DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2;
      DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
      DataGridView1.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
        Column1,
        Column2,
        Column3,
        Column4,
        Column5,
        Column6,
        Column7
      });
      DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
      DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window;
      DataGridViewCellStyle3.Font = new System.Drawing.Font("MS UI Gothic", 21.0f, FontStyle.Regular, GraphicsUnit.Point, (byte)(128));
      DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText;
      DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Window;
      DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText;
      DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
      DataGridView1.DefaultCellStyle = DataGridViewCellStyle3;
      DataGridView1.Location = new System.Drawing.Point(39, 59);
      DataGridView1.MultiSelect = false;
      DataGridView1.Name = "DataGridView1";
      DataGridView1.ReadOnly = true;
      DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single;
      DataGridView1.RowHeadersVisible = false;
      DataGridView1.RowHeadersWidth = 30;
      DataGridView1.RowTemplate.Height = 77;
      DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
      DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
      DataGridView1.Size = new System.Drawing.Size(1000, 641);
      DataGridView1.TabIndex = 18;
      //
      //Column1
      //
      DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
      DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
      Column1.DefaultCellStyle = DataGridViewCellStyle4;
      Column1.HeaderText = "順番";
      Column1.Name = "Column1";
      Column1.ReadOnly = true;
      Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic;
      Column1.Width = 50;
      //
      //Column2
      //
      DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
      Column2.DefaultCellStyle = DataGridViewCellStyle5;
      Column2.HeaderText = "氏名";
      Column2.Name = "Column2";
      Column2.ReadOnly = true;
      Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
      Column2.Width = 210;
      //
      //Column3
      //
      DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
      Column3.DefaultCellStyle = DataGridViewCellStyle6;
      Column3.HeaderText = "度数";
      Column3.Name = "Column3";
      Column3.ReadOnly = true;
      Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
      Column3.Width = 75;
      //
      //Column4
      //
      DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
      DataGridViewCellStyle7.Font = new System.Drawing.Font("Times New Roman", 12.0f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
      DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Gainsboro;
      Column4.DefaultCellStyle = DataGridViewCellStyle7;
      Column4.HeaderText = "IOLシール";
      Column4.Name = "Column4";
      Column4.ReadOnly = true;
      Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
      Column4.Width = 217;
      //
      //Column5
      //
      DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
      DataGridViewCellStyle8.Font = new System.Drawing.Font("Microsoft Sans Serif", 18.0f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
      Column5.DefaultCellStyle = DataGridViewCellStyle8;
      Column5.HeaderText = "ID";
      Column5.Name = "Column5";
      Column5.ReadOnly = true;
      Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
      Column5.Width = 315;
      //
      //Column6
      //
      DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
      DataGridViewCellStyle9.Font = new System.Drawing.Font("Microsoft Sans Serif", 18.0f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
      Column6.DefaultCellStyle = DataGridViewCellStyle9;
      Column6.HeaderText = "術側";
      Column6.Name = "Column6";
      Column6.ReadOnly = true;
      Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
      Column6.Width = 130;
      //
      //Column7
      //
      Column7.HeaderText = "日付";
      Column7.Name = "Column7";
      Column7.ReadOnly = true;
      Column7.Visible = false;
      //
      //RadioButton2
      //
      RadioButton2.AutoSize = true;
      RadioButton2.Enabled = false;
      RadioButton2.Location = new System.Drawing.Point(809, 35);
      RadioButton2.Name = "RadioButton2";
      RadioButton2.Size = new System.Drawing.Size(92, 16);
      RadioButton2.TabIndex = 25;
      RadioButton2.Text = "RadioButton2";
      RadioButton2.UseVisualStyleBackColor = true;
      //
      //ComboBox6
      //
      ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      ComboBox6.FormattingEnabled = true;
      ComboBox6.Location = new System.Drawing.Point(160, 25);
      ComboBox6.Name = "ComboBox6";
      ComboBox6.Size = new System.Drawing.Size(220, 20);
      ComboBox6.TabIndex = 27;
      //
      //Label4
      //
      Label4.AutoSize = true;
      Label4.Location = new System.Drawing.Point(37, 9);
      Label4.Name = "Label4";
      Label4.Size = new System.Drawing.Size(38, 12);
      Label4.TabIndex = 28;
      Label4.Text = "Label4";
      //
      //Button2
      //
      Button2.Enabled = false;
      Button2.Location = new System.Drawing.Point(681, 23);
      Button2.Name = "Button2";
      Button2.Size = new System.Drawing.Size(25, 23);
      Button2.TabIndex = 29;
      Button2.Text = "Button2";
      Button2.UseVisualStyleBackColor = true;
      //
      //Button3
      //
      Button3.Enabled = false;
      Button3.Location = new System.Drawing.Point(712, 23);
      Button3.Name = "Button3";
      Button3.Size = new System.Drawing.Size(25, 23);
      Button3.TabIndex = 30;
      Button3.Text = "Button3";
      Button3.UseVisualStyleBackColor = true;
      //
      //Label5
      //
      Label5.AutoSize = true;
      Label5.BackColor = System.Drawing.Color.Azure;
      Label5.Location = new System.Drawing.Point(909, 7);
      Label5.Name = "Label5";
      Label5.Size = new System.Drawing.Size(38, 12);
      Label5.TabIndex = 31;
      Label5.Text = "Label5";
      Label5.Visible = false;
      //
      //Label6
      //
      Label6.AutoSize = true;
      Label6.Location = new System.Drawing.Point(953, 7);
      Label6.Name = "Label6";
      Label6.Size = new System.Drawing.Size(38, 12);
      Label6.TabIndex = 32;
      Label6.Text = "Label6";
      Label6.Visible = false;
      //
      //Label7
      //
      Label7.AutoSize = true;
      Label7.Location = new System.Drawing.Point(997, 7);
      Label7.Name = "Label7";
      Label7.Size = new System.Drawing.Size(38, 12);
      Label7.TabIndex = 33;
      Label7.Text = "Label7";
      Label7.Visible = false;
      //
      //Label8
      //
      Label8.AutoSize = true;
      Label8.Location = new System.Drawing.Point(1043, 7);
      Label8.Name = "Label8";
      Label8.Size = new System.Drawing.Size(38, 12);
      Label8.TabIndex = 34;
      Label8.Text = "Label8";
      Label8.Visible = false;
      //
      //Label9
      //
      Label9.AutoSize = true;
      Label9.Location = new System.Drawing.Point(953, 31);
      Label9.Name = "Label9";
      Label9.Size = new System.Drawing.Size(38, 12);
      Label9.TabIndex = 35;
      Label9.Text = "Label9";
      Label9.Visible = false;
      //
      //Label10
      //
      Label10.AutoSize = true;
      Label10.Location = new System.Drawing.Point(997, 31);
      Label10.Name = "Label10";
      Label10.Size = new System.Drawing.Size(44, 12);
      Label10.TabIndex = 36;
      Label10.Text = "Label10";
      Label10.Visible = false;
      //
      //Label11
      //
      Label11.AutoSize = true;
      Label11.Location = new System.Drawing.Point(1043, 29);
      Label11.Name = "Label11";
      Label11.Size = new System.Drawing.Size(44, 12);
      Label11.TabIndex = 37;
      Label11.Text = "Label11";
      Label11.Visible = false;
      //
      //Label12
      //
      Label12.AutoSize = true;
      Label12.Font = new System.Drawing.Font("ＭＳ Ｐ明朝", 11.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
      Label12.Location = new System.Drawing.Point(717, 5);
      Label12.Name = "Label12";
      Label12.Size = new System.Drawing.Size(58, 15);
      Label12.TabIndex = 38;
      Label12.Text = "Label12";
      //
      //Form6
      //
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.BackColor = System.Drawing.Color.White;
      this.ClientSize = new System.Drawing.Size(1072, 715);
      this.Controls.Add(Label12);
      this.Controls.Add(Label11);
      this.Controls.Add(Label10);
      this.Controls.Add(Label9);
      this.Controls.Add(Label8);
      this.Controls.Add(Label7);
      this.Controls.Add(Label6);
      this.Controls.Add(Label5);
      this.Controls.Add(Button3);
      this.Controls.Add(Button2);
      this.Controls.Add(Label4);
      this.Controls.Add(ComboBox6);
      this.Controls.Add(CheckBox1);
      this.Controls.Add(Label3);
      this.Controls.Add(RadioButton1);
      this.Controls.Add(Label2);
      this.Controls.Add(PictureBox1);
      this.Controls.Add(Button1);
      this.Controls.Add(Label1);
      this.Controls.Add(DataGridView1);
      this.Controls.Add(RadioButton2);
      this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
      this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
      this.Name = "Form6";
      this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
      this.Text = "Form6";
      ((System.ComponentModel.ISupportInitialize)PictureBox1).EndInit();
      ((System.ComponentModel.ISupportInitialize)DataGridView1).EndInit();
      this.ResumeLayout(false);
      this.PerformLayout();

    }
    /// <summary>
    /// Assigning through this setter in InitializeComponent is what connects
    /// CheckBox1_CheckedChanged. The handler is removed from the previous control before the field
    /// changes.
    /// </summary>
    internal virtual System.Windows.Forms.CheckBox CheckBox1
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _CheckBox1;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        EventHandler obj = CheckBox1_CheckedChanged;
        {
          var withBlock = _CheckBox1;
          if (withBlock != null)
          {
            withBlock.CheckedChanged -= obj;
          }
        }

        _CheckBox1 = value;
        {
          var withBlock1 = _CheckBox1;
          if (withBlock1 != null)
          {
            withBlock1.CheckedChanged += obj;
          }
        }
      }
    }

    internal virtual System.Windows.Forms.Label Label3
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
    internal virtual System.Windows.Forms.RadioButton RadioButton1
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

    /// <summary>
    /// EndPrint and PrintPage are moved together, so both handlers follow whichever document is
    /// assigned here.
    /// </summary>
    internal virtual System.Drawing.Printing.PrintDocument PrintDocument1
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _PrintDocument1;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        PrintEventHandler obj = PrintDocument1_EndPrint;
        PrintPageEventHandler obj1 = PrintDocument1_PrintPage;
        {
          var withBlock = _PrintDocument1;
          if (withBlock != null)
          {
            withBlock.EndPrint -= obj;
            withBlock.PrintPage -= obj1;
          }
        }

        _PrintDocument1 = value;
        {
          var withBlock1 = _PrintDocument1;
          if (withBlock1 != null)
          {
            withBlock1.EndPrint += obj;
            withBlock1.PrintPage += obj1;
          }
        }
      }
    }

    internal virtual System.Windows.Forms.PrintPreviewDialog PrintPreviewDialog1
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

    internal virtual System.Windows.Forms.PrintDialog PrintDialog1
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
    internal virtual System.Windows.Forms.Label Label2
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
    internal virtual System.Windows.Forms.PictureBox PictureBox1
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _PictureBox1;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        _PictureBox1 = value;
      }
    }
    /// <summary>
    /// Button1 is the print button; its Click runs PrintButton_Click.
    /// </summary>
    internal virtual System.Windows.Forms.Button Button1
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _Button1;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        EventHandler obj = PrintButton_Click;
        {
          var withBlock = _Button1;
          if (withBlock != null)
          {
            withBlock.Click -= obj;
          }
        }

        _Button1 = value;
        {
          var withBlock1 = _Button1;
          if (withBlock1 != null)
          {
            withBlock1.Click += obj;
          }
        }
      }
    }
    internal virtual System.Windows.Forms.Label Label1
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _Label1;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        _Label1 = value;
      }
    }
    internal virtual System.Windows.Forms.DataGridView DataGridView1
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _DataGridView1;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        _DataGridView1 = value;
      }
    }
    /// <summary>
    /// Only RadioButton2 has a handler. CheckedChanged fires both when it becomes checked and when
    /// RadioButton1 takes the check from it, so every switch of print mode reaches
    /// RadioButton2_CheckedChanged.
    /// </summary>
    internal virtual System.Windows.Forms.RadioButton RadioButton2
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _RadioButton2;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        EventHandler obj = RadioButton2_CheckedChanged;
        {
          var withBlock = _RadioButton2;
          if (withBlock != null)
          {
            withBlock.CheckedChanged -= obj;
          }
        }

        _RadioButton2 = value;
        {
          var withBlock1 = _RadioButton2;
          if (withBlock1 != null)
          {
            withBlock1.CheckedChanged += obj;
          }
        }
      }
    }

    /// <summary>
    /// ComboBox6 lists printer names. Each change of its text decides again whether Button1 may
    /// print.
    /// </summary>
    internal virtual System.Windows.Forms.ComboBox ComboBox6
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _ComboBox6;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        EventHandler obj = ComboBox6_TextChanged;
        {
          var withBlock = _ComboBox6;
          if (withBlock != null)
          {
            withBlock.TextChanged -= obj;
          }
        }

        _ComboBox6 = value;
        {
          var withBlock1 = _ComboBox6;
          if (withBlock1 != null)
          {
            withBlock1.TextChanged += obj;
          }
        }
      }
    }

    internal virtual System.Windows.Forms.Label Label4
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _Label4;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        _Label4 = value;
      }
    }
    /// <summary>
    /// Button2 steps back to the previous date.
    /// </summary>
    internal virtual System.Windows.Forms.Button Button2
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _Button2;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        EventHandler obj = Button2_Click;
        {
          var withBlock = _Button2;
          if (withBlock != null)
          {
            withBlock.Click -= obj;
          }
        }

        _Button2 = value;
        {
          var withBlock1 = _Button2;
          if (withBlock1 != null)
          {
            withBlock1.Click += obj;
          }
        }
      }
    }

    /// <summary>
    /// Button3 steps forward to the next date.
    /// </summary>
    internal virtual System.Windows.Forms.Button Button3
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _Button3;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        EventHandler obj = Button3_Click;
        {
          var withBlock = _Button3;
          if (withBlock != null)
          {
            withBlock.Click -= obj;
          }
        }

        _Button3 = value;
        {
          var withBlock1 = _Button3;
          if (withBlock1 != null)
          {
            withBlock1.Click += obj;
          }
        }
      }
    }
    internal virtual System.Windows.Forms.Label Label5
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
    internal virtual System.Windows.Forms.Label Label6
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _Label6;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        _Label6 = value;
      }
    }

    internal virtual System.Windows.Forms.Label Label7
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _Label7;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        _Label7 = value;
      }
    }

    internal virtual System.Windows.Forms.Label Label8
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

    internal virtual System.Windows.Forms.Label Label9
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
    internal virtual System.Windows.Forms.Label Label10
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

    internal virtual System.Windows.Forms.Label Label11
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

    internal virtual System.Windows.Forms.DataGridViewTextBoxColumn Column1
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

    internal virtual System.Windows.Forms.DataGridViewTextBoxColumn Column2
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

    internal virtual System.Windows.Forms.DataGridViewTextBoxColumn Column3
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

    internal virtual System.Windows.Forms.DataGridViewTextBoxColumn Column4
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


    internal virtual System.Windows.Forms.DataGridViewTextBoxColumn Column5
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


    internal virtual System.Windows.Forms.DataGridViewTextBoxColumn Column6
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

    internal virtual System.Windows.Forms.DataGridViewTextBoxColumn Column7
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

    internal virtual System.Windows.Forms.Label Label12
    {
      [MethodImpl(MethodImplOptions.Synchronized)]
      get
      {
        return _Label12;
      }
      [MethodImpl(MethodImplOptions.Synchronized)]
      set
      {
        _Label12 = value;
      }
    }
    private String printingText;
    private int printingPosition;
    private Font printFont;
    /// <summary>
    /// Holds the number of pages for the current date. Form6_Load and the date buttons first use it
    /// to count visible rows, then turn that count into a page count.
    /// </summary>
    private int intPageCnt;
    /// <summary>
    /// The 1-based number of the page PrintPage draws next. It is also the left side of the Label12
    /// display.
    /// </summary>
    private int intPageCnt1;
    /// <summary>
    /// Number of visible rows. It is recounted before each print and on each date change.
    /// </summary>
    private int TotalPrint;
    /// <summary>
    /// Running count of the visible rows that PrintPage's scans meet on the current page, used to
    /// find every eighth row.
    /// </summary>
    private int intPrint;
    /// <summary>
    /// Index in DataGridView1 of the first row of the page being drawn.
    /// </summary>
    private int intStart;
    /// <summary>
    /// Index of the last row of the page being drawn. Between pages it is one past that row, where
    /// the next page's scan begins.
    /// </summary>
    private int intEnd;

    /// <summary>
    /// Runs on the Closing event. Form6_FormClosing handles FormClosing for the same close.
    /// </summary>
    private void Form6_Close(object sender, System.EventArgs e)
    {
      // Form1's ComboBox3 is reset to its first item only when Label56 has no border. The border
      // is then cleared in every case.
      if (MyProject.Forms.Form1.Label56.BorderStyle == BorderStyle.None)
        MyProject.Forms.Form1.ComboBox3.SelectedIndex = 0;
      MyProject.Forms.Form1.Label56.BorderStyle = BorderStyle.None;
    }

    /// <summary>
    /// The grid must be filled and the page total known before CheckBox1 is set. CheckBox1 must be
    /// enabled before ComboBox6_TextChanged is called again, or Button1 stays disabled.
    /// </summary>
    private void Form6_Load(object sender, System.EventArgs e)
        {
            Type type;
            PropertyInfo propInfo;
            int n;
            int m;
            Button1.Text = "印刷";
            Button2.Text = "前";
            Button3.Text = "次";
            Label1.Text = "";
            Label2.Text = "";
            Label3.Text = "";
            Label4.Text = "フォント CODE39 がインストールされていませんのでバーコード印刷が出来ません";
            // Labels are looked up by name in Controls, so Label5 to Label12 must keep their
            // designer names. Label5 to Label11 receive dates below, and Label12 receives the page
            // display.
            for (int i = 5; i <= 12; i++)
                ((Label)Controls["Label" + Conversions.ToString(i)]).Text = "";

            RadioButton1.Text = "QP";
            RadioButton2.Text = "PV";
            CheckBox1.Text = "文字表示";
            Text = "IOLバーコードシール貼付台紙印刷";
            // A Logo setting of exactly "None" (case-sensitive compare) hides the picture. Any
            // image already set is disposed first to release it.
            if (Operators.CompareString(MySettingsProperty.Settings.Logo, "None", false) == 0)
            {
                if (PictureBox1.Image != null)
                    PictureBox1.Image.Dispose();
                PictureBox1.Image = null;
                PictureBox1.Visible = false;
            }
            else
            {
                // When the configured name equals this fixed string, the embedded resource image
                // is used. For any other name, ImageLocation loads the Logo setting as a file
                // path.
                if (Operators.CompareString(MySettingsProperty.Settings.Name, "Solnofen Eye Clinic", false) == 0)
                    PictureBox1.Image = Resources.solnofen;
                else
                {
                    PictureBox1.ImageLocation = MySettingsProperty.Settings.Logo;
                    // The logo is copied to the NAS folder only when that folder exists, the logo
                    // file exists, and it is not already there. The copy overwrites any file of
                    // the same name.
                    if (System.IO.Directory.Exists(MySettingsProperty.Settings.NAS) && !System.IO.File.Exists(MySettingsProperty.Settings.NAS + @"\" + System.IO.Path.GetFileName(MySettingsProperty.Settings.Logo))
                    && Operators.CompareString(MySettingsProperty.Settings.Logo, "", false) != 0
                    && System.IO.File.Exists(MySettingsProperty.Settings.Logo)
                    && Operators.CompareString(MySettingsProperty.Settings.Logo, MySettingsProperty.Settings.NAS + @"\" + System.IO.Path.GetFileName(MySettingsProperty.Settings.Logo), false) != 0)
                        System.IO.File.Copy(MySettingsProperty.Settings.Logo, MySettingsProperty.Settings.NAS + @"\" + System.IO.Path.GetFileName(MySettingsProperty.Settings.Logo), true);
                }
            }

            // With an empty name, Label2 stays blank and keeps its designer font.
            if (Operators.CompareString(MySettingsProperty.Settings.Name, "", false) != 0)
            {
                Label2.Text = MySettingsProperty.Settings.Name;
                // Names made only of ASCII letters, digits and spaces use the italic Latin face.
                // Any other name falls back to a Japanese font. The print routine applies the same
                // rule.
                var regex = new System.Text.RegularExpressions.Regex("^[a-zA-Z0-9 ]+$");
                if (!regex.IsMatch(Label2.Text))
                    Label2.Font = new Font("MS UI Gothic", 13.0f);
                else
                    Label2.Font = new Font("Times New Roman", 13.0f, FontStyle.Italic);
            }

            // This form is not kept on top. Form6_FormClosing puts Form1 on top again when it
            // closes.
            TopMost = false;
            type = typeof(DataGridView);
            // DoubleBuffered is protected on DataGridView, so it is set through reflection to cut
            // flicker on the tall rows.
            propInfo = type.GetProperty("DoubleBuffered", BindingFlags.Instance | BindingFlags.NonPublic);
            propInfo.SetValue(DataGridView1, true, null);
            // n indexes DataGridView1 rows. m is the order number shown in the first column and
            // restarts for each date. h is the number of the date label being filled, starting at
            // Label5.
            n = 0;
            m = 1;
            int h;
            h = 5;
            // The source rows are assumed to be grouped by date in cell 6. Each change of date
            // moves to the next label in Label5 to Label11 and restarts the order number m at 1.
            // More than seven distinct dates would look up "Label12", which holds the page
            // display.
            for (int i = 0; i < MyProject.Forms.Form1.DataGridView3.RowCount; i++)
            {
                // The title is set once, from the first source row's date, which is also the date
                // Label5 receives.
                if ((Operators.CompareString(Label1.Text, "", false)) == 0)
                    Label1.Text = (string)Operators.ConcatenateObject(Operators.ConcatenateObject("IOL使用記録(", MyProject.Forms.Form1.DataGridView3.Rows[0].Cells[6].Value), ")");
                // An empty current label takes this row's date, and a different date moves h on.
                // Example: dates A, A, B give Label5 = A, Label6 = B and order numbers 1, 2, 1.
                if ((Operators.CompareString(((Label)Controls["Label" + Conversions.ToString(h)]).Text, "", false)) == 0)
                    ((Label)Controls["Label" + Conversions.ToString(h)]).Text = Conversions.ToString(MyProject.Forms.Form1.DataGridView3.Rows[i].Cells[6].Value);
                else if (Operators.CompareString(((Label)Controls["Label" + Conversions.ToString(h)]).Text, "", false) != 0 && Operators.ConditionalCompareObjectNotEqual(((Label)Controls["Label" + Conversions.ToString(h)]).Text, MyProject.Forms.Form1.DataGridView3.Rows[i].Cells[6].Value, false))
                {
                    h = h + 1;
                    ((Label)Controls["Label" + Conversions.ToString(h)]).Text = Conversions.ToString(MyProject.Forms.Form1.DataGridView3.Rows[i].Cells[6].Value);
                    m = 1;
                    // Next is enabled as soon as a second date exists.
                    Button3.Enabled = true;
                }

                // Rows.Add appends one row, so its index equals n, the number of rows added before
                // it.
                DataGridView1.Rows.Add();
                // The columns are filled in order: the order number, source cells 2, 5 and 4, the
                // '*'-wrapped ID and eye values, then the date in the hidden last column.
                DataGridView1.Rows[n].Cells[0].Value = m;
                DataGridView1.Rows[n].Cells[1].Value = MyProject.Forms.Form1.DataGridView3.Rows[i].Cells[2].Value;
                DataGridView1.Rows[n].Cells[2].Value = MyProject.Forms.Form1.DataGridView3.Rows[i].Cells[5].Value;
                DataGridView1.Rows[n].Cells[3].Value = MyProject.Forms.Form1.DataGridView3.Rows[i].Cells[4].Value;
                // The ID is zero-padded to 8 digits and wrapped in '*'. Text drawn in the CODE39
                // font is expected to start and end with '*'. Example: 1234 becomes "*00001234*".
                DataGridView1.Rows[n].Cells[4].Value = "*" + MyProject.Forms.Form1.DataGridView3.Rows[i].Cells[1].Value.ToString().PadLeft(8, '0') + "*";
                // The eye value is wrapped in '*' but, unlike the ID, not padded.
                DataGridView1.Rows[n].Cells[5].Value = Operators.ConcatenateObject(Operators.ConcatenateObject("*", MyProject.Forms.Form1.DataGridView3.Rows[i].Cells[3].Value), "*");
                // Button2_Click and Button3_Click compare this hidden date with the selected date
                // when they show or hide rows.
                DataGridView1.Rows[n].Cells[6].Value = MyProject.Forms.Form1.DataGridView3.Rows[i].Cells[6].Value;
                // The row is counted first and un-counted below if it is hidden, so intPageCnt
                // ends up counting only the rows of the first day.
                intPageCnt = intPageCnt + 1;
                // Rows are compared against Label5, the first day shown. The index is n, which
                // equals i here because both step once per row.
                if (Operators.ConditionalCompareObjectNotEqual(MyProject.Forms.Form1.DataGridView3.Rows[n].Cells[6].Value, Label5.Text, false))
                {
                    DataGridView1.Rows[n].Visible = false;
                    intPageCnt = intPageCnt - 1;
                    // Label6 holds the first other date met. Button2_Click and Button3_Click
                    // compare its background with Label5's.
                    if ((Operators.CompareString(Label6.Text, "", false)) == 0)
                        Label6.Text = Conversions.ToString(MyProject.Forms.Form1.DataGridView3.Rows[n].Cells[6].Value);
                }

                n = n + 1;
                m = m + 1;
            }

            // Ceiling of visible rows / 8. For example, 17 rows give 1 + 17 / 8 = 3 pages, and 16
            // rows give 2. With zero visible rows the result is 0, and Label12 stays visible.
            if (intPageCnt % 8 == 0)
                intPageCnt /= 8;
            else
            {
                intPageCnt = 1 + intPageCnt / 8;
            }

            // Starts as "1 / total" and is hidden for a single page. PrintPage prints the page
            // number only while this label is visible.
            Label12.Text = Conversions.ToString(intPageCnt1) + " / " + Conversions.ToString(intPageCnt);
            if (intPageCnt == 1)
                Label12.Visible = false;
            // With no rows, both print modes and the print button are turned off.
            if (DataGridView1.RowCount == 0)
            {
                RadioButton1.Enabled = false;
                RadioButton2.Enabled = false;
                Button1.Enabled = false;
            }

            // Setting this to true fires CheckBox1_CheckedChanged, which strips the '*' marks
            // added above and shows the values as plain text.
            CheckBox1.Checked = true;
            // Every installed printer is offered by name.
            foreach (string item in PrinterSettings.InstalledPrinters)
                ComboBox6.Items.Add(item);

            // A new PrintDocument reports the default printer, so the list starts on it. Setting
            // Text can run ComboBox6_TextChanged, but CheckBox1 is still disabled here, so Button1
            // stays off until the font check.
            var pd = new PrintDocument();
            ComboBox6.Text = pd.PrinterSettings.PrinterName;
            // With no printers installed, printing is disabled.
            if (ComboBox6.Items.Count == 0)
            {
                ComboBox6.Enabled = false;
                Button1.Enabled = false;
            }
            // Printing and barcode display stay disabled unless a font named exactly "CODE39" is
            // installed. The return skips the rest of the scan once it is found.
            var InFont = new System.Drawing.Text.InstalledFontCollection();
            FontFamily[] fontFamilies = InFont.Families;
            foreach (var ff in fontFamilies)
            {
                if (Operators.CompareString(ff.Name, "CODE39", false) == 0)
                {
                    // The warning about the missing font is hidden.
                    Label4.Visible = false;
                    CheckBox1.Enabled = true;
                    // Called again now that CheckBox1 is enabled, so Button1 turns on if a printer
                    // is listed and the grid has rows.
                    ComboBox6_TextChanged(ComboBox6, EventArgs.Empty);
                    // The preview mode, and with it barcode display in the grid, is offered only
                    // when the font exists.
                    RadioButton2.Enabled = true;
                    return;
                }
            }
        }
    /// <summary>
    /// Puts Form1 back on top as this form closes.
    /// </summary>
    private void Form6_FormClosing(object sender, FormClosingEventArgs e)
    {
      MyProject.Forms.Form1.TopMost = true;
    }

    private void PrintDocument1_EndPrint(object sender, PrintEventArgs e)
    {
      // Runs after each print job. The preview dialog is disposed only after a direct print, and
      // only when the page counter equals the page total. The print controller tells a preview
      // apart: Mono gives every job the PrintAction PrintToFile.
      if (intPageCnt1 == intPageCnt && !PrintDocument1.PrintController.IsPreview)
      {
        // IsDisposed is checked so the dialog is disposed only once.
        if (this.PrintPreviewDialog1.IsDisposed == false)
        {
          this.PrintPreviewDialog1.Dispose();
        }
      }

    }

    /// <summary>
    /// Called by PrintDocument once per page until HasMorePages is false. It draws the header, the
    /// column titles and up to eight visible rows, then moves the page fields on for the next call
    /// or resets them after the last page.
    /// </summary>
    private void PrintDocument1_PrintPage(object sender, PrintPageEventArgs e)
    {
      // pn underlines the title and pn2 draws the outer frame, both in black. pn1 draws the gray
      // row and column rules.
      var pn = new Pen(Color.Black, 2.0f);
      var pn1 = new Pen(Color.Gray, 1.0f);
      var pn2 = new Pen(Color.Black, 2.0f);
      // The title comes from Label1, so it names the currently chosen date.
      e.Graphics.DrawString(Label1.Text, new Font("ＭＳ Ｐゴシック", 22.0f), Brushes.Black, 410, 15);
      e.Graphics.DrawLine(pn, 400, 50, 675, 50);
      // The logo is drawn only when PictureBox1 holds a loaded image.
      if (PictureBox1.Image != null)
        e.Graphics.DrawImage(PictureBox1.Image, 920, 15, 35, 35);   //ロゴマーク
      var regex = new System.Text.RegularExpressions.Regex("^[a-zA-Z0-9 ]+$");
      if (!regex.IsMatch(Label2.Text))
        e.Graphics.DrawString(Label2.Text, new Font("ＭＳ Ｐ明朝", 14.0f, FontStyle.Italic), Brushes.Black, 960, 20);
      else
      {
        e.Graphics.DrawString(Label2.Text, new Font("Times New Roman", 14.0f, FontStyle.Italic), Brushes.Black, 960, 20);
      }

      // This note is printed on every page.
      e.Graphics.DrawString("IDと術側のバーコードはリーダーがまたがらないように個別に読み取って下さい", new Font("ＭＳ Ｐ明朝", 8.0f), Brushes.Black, 755, 50);
      // Label12 is visible only when there is more than one page, so a single page carries no
      // number.
      if (Label12.Visible)
        e.Graphics.DrawString(Conversions.ToString(intPageCnt1) + " / " + Conversions.ToString(intPageCnt), new Font("ＭＳ Ｐゴシック", 14.0f), Brushes.Black, 800, 20);
      e.Graphics.DrawLine(pn1, 20, 95, 1120, 95);   //横線
      // The titles sit in the bands between the column dividers drawn at x 80, 305, 385, 620 and
      // 950.
      e.Graphics.DrawString("順番", new Font("ＭＳ Ｐゴシック", 14.0f), Brushes.Black, 30, 72);
      e.Graphics.DrawString("氏名", new Font("ＭＳ Ｐゴシック", 14.0f), Brushes.Black, 167, 72);
      e.Graphics.DrawString("度数", new Font("ＭＳ Ｐゴシック", 14.0f), Brushes.Black, 322, 72);
      e.Graphics.DrawString("IOLシール", new Font("ＭＳ Ｐゴシック", 14.0f), Brushes.Black, 456, 72);
      e.Graphics.DrawString("ID", new Font("ＭＳ Ｐゴシック", 14.0f), Brushes.Black, 774, 72);
      e.Graphics.DrawString("術側", new Font("ＭＳ Ｐゴシック", 14.0f), Brushes.Black, 1012, 72);
      intPrint = 0;
      // intEnd is the last row printed on the previous page (plus one, set below), so this scan
      // starts just after it. On page 1 the first visible row becomes intStart at once. On later
      // pages intPrint restarts at 0, so the first visible row found makes intPrint 1, and 1 % 8
      // == 1 also picks it.
      for (int i = intEnd; i < DataGridView1.RowCount; i++)
      {
        if (DataGridView1.Rows[i].Visible)
        {
          intPrint = intPrint + 1;
          if (intPageCnt1 == 1)
          {
            intStart = i;
            break;
          }

          if (intPrint % 8 == 1)
          {
            intStart = i;
            break;
          }
        }
      }
      // intPrint already counts the start row, so the count reaches 8 on the eighth visible row
      // from intStart. Example: visible rows 0..19 on page 1 give intStart 0 and intEnd 7.
      intEnd = intStart;
      for (int i = intStart + 1; i < DataGridView1.RowCount; i++)
      {
        if (DataGridView1.Rows[i].Visible)
        {
          intPrint = intPrint + 1;
          // Closes a page when the running visible count reaches a multiple of 8, so each page
          // holds at most eight rows. If no boundary is hit, intEnd stays at the last visible row
          // seen, or at intStart when no visible row follows it, which ends the final short page.
          if (intPrint / 8 > 0 && intPrint % 8 == 0)
          {
            intEnd = i;
            break;
          }

          intEnd = i;
        }
      }

      // n counts only the rows drawn on this page. It sets each row's 85-unit band below the
      // header line at y 95, so row n's text sits at 120 + 85n.
      int n = 0;
      // The range is inclusive. Hidden rows inside it, which belong to other dates, are skipped
      // and leave no gap.
      for (int i = intStart; i <= intEnd; i++)
      {
        if (DataGridView1.Rows[i].Visible)
        {
          // Order number, name and power use the large Gothic face.
          e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[0].Value), new Font("ＭＳ Ｐゴシック", 22.0f), Brushes.Black, 35, n * 85 + 120);
          e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[1].Value), new Font("ＭＳ Ｐゴシック", 22.0f), Brushes.Black, 85, n * 85 + 120);
          e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[2].Value), new Font("ＭＳ Ｐゴシック", 22.0f), Brushes.Black, 315, n * 85 + 120);
          // The seal column is drawn small and in light gray, matching the grid column's Gainsboro
          // text.
          e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[3].Value), new Font("Times New Roman", 12.0f), Brushes.Gainsboro, 470, n * 85 + 127);
          // PrintButton_Click clears CheckBox1 before printing, so cells 4 and 5 hold the
          // '*'-wrapped text that the CODE39 font draws as a barcode.
          e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[4].Value), new Font("CODE39", 18.0f), Brushes.Black, 692, n * 85 + 125);
          // Below each barcode the same value is printed small, with the '*' marks trimmed, as
          // readable text.
          e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[4].Value).Trim('*'), new Font("ＭＳ Ｐゴシック", 8.0f), Brushes.Black, 762, n * 85 + 152);
          e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[5].Value), new Font("CODE39", 18.0f), Brushes.Black, 1005, n * 85 + 125);
          e.Graphics.DrawString(Conversions.ToString(DataGridView1.Rows[i].Cells[5].Value).Trim('*'), new Font("ＭＳ Ｐゴシック", 8.0f), Brushes.Black, 1030, n * 85 + 152);
          n = n + 1;
          // After the increment, n is the number of rows drawn so far, so this rule closes the
          // band just filled. Example: after the third row, n = 3 and the line is at y 95 + 255 =
          // 350.
          e.Graphics.DrawLine(pn1, 20, 95 + n * 85, 1120, 95 + n * 85);
          // Each column divider runs from the frame top (65) to the bottom of the current band.
          // They are redrawn longer as every row is added, so the last set drawn spans the whole
          // table.
          e.Graphics.DrawLine(pn1, 80, 65, 80, 65 + n * 85 + 30);   //縦線
          e.Graphics.DrawLine(pn1, 305, 65, 305, 65 + n * 85 + 30);   //縦線
          e.Graphics.DrawLine(pn1, 385, 65, 385, 65 + n * 85 + 30);   //縦線
          e.Graphics.DrawLine(pn1, 620, 65, 620, 65 + n * 85 + 30);   //縦線
          e.Graphics.DrawLine(pn1, 950, 65, 950, 65 + n * 85 + 30);   //縦線
        }
      }
      // The outer frame's height follows the actual row count, 85 per row plus the 30-unit header.
      // A page with three rows gets a frame 285 tall.
      e.Graphics.DrawRectangle(pn2, 20, 65, 1100, n * 85 + 30);
      // The page counter drives paging, not the row scan. intEnd is moved one past the last
      // printed row so the next page's scan does not pick that row again.
      if (intPageCnt1 < intPageCnt)
      {
        intPageCnt1 = intPageCnt1 + 1;
        intEnd = intEnd + 1;
        e.HasMorePages = true;
      }
      else
      {
        // Everything is reset after the last page so a later Print or preview starts from page 1
        // and row 0.
        intPageCnt1 = 1;
        intStart = 0;
        intEnd = 0;
        e.HasMorePages = false;
      }
    }
    private void PrintButton_Click(object sender, EventArgs e)
    {
      // The controls are hidden and the selection cleared before printing. DoEvents lets the form
      // repaint before the print call blocks.
      Button1.Visible = false;
      RadioButton1.Visible = false;
      RadioButton2.Visible = false;
      // Clearing CheckBox1 runs CheckBox1_CheckedChanged, which wraps cells 4 and 5 in '*' and
      // sets the barcode font that PrintPage also draws with.
      if (CheckBox1.Checked)
        CheckBox1.Checked = false;
      CheckBox1.Visible = false;
      DataGridView1.CurrentCell = null;
      Application.DoEvents();

      // 印刷枚数をカウント
      TotalPrint = 0;
      // Only visible rows count, which are the rows of the chosen date.
      for (int i = 0; i < DataGridView1.RowCount; i++)
      {
        if (DataGridView1.Rows[i].Visible)
        {
          TotalPrint = TotalPrint + 1;
        }
      }

      // The margins and orientation are set on each click, before either direct printing or
      // preview.
      PrintDocument1.DefaultPageSettings.Margins = new Margins(10, 10, 0, 5);
      // Margins are in hundredths of an inch.
      PrintDocument1.DefaultPageSettings.Landscape = true;
      PrintPreviewDialog1.Document = PrintDocument1;
      // The chosen printer is taken from the combo text. The preview uses the same document, so
      // page state kept in fields carries across pages through PrintPage.
      PrintDocument1.PrinterSettings.PrinterName = ComboBox6.Text;
      PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen;
      PrintPreviewDialog1.Size = new System.Drawing.Size(1100, 830);
      // RadioButton1 prints straight to the chosen printer. RadioButton2 opens the preview, which
      // renders its pages through the same PrintPage handler.
      if (RadioButton1.Checked)
      {
        try
        {
          // Print calls PrintPage repeatedly until it reports no more pages, then raises EndPrint.
          PrintDocument1.Print();
        }
        catch (Exception)
        {
          // On failure the message is shown and the method returns, so Form1's check box is left
          // as it was and this form stays open.
          Interaction.MsgBox("印刷がキャンセルされるなど、予期せぬ印刷エラーが発生しました", MsgBoxStyle.Exclamation | MsgBoxStyle.OkOnly, "印刷エラー");
          return;
        }
      }
      else if (RadioButton2.Checked)
      {
        try
        {
          PrintPreviewDialog1.ShowDialog();
        }
        catch (Exception)
        {
          Interaction.MsgBox("印刷がキャンセルされるなど、予期せぬ印刷エラーが発生しました", MsgBoxStyle.Exclamation | MsgBoxStyle.OkOnly, "印刷エラー");
          // After a failed preview the dialog is disposed here.
          PrintPreviewDialog1.Dispose();
          return;
        }
      }
      // Reached only if printing or preview did not throw. It clears the check box on Form1 and
      // closes this form.
      MyProject.Forms.Form1.CheckBox1.Checked = false;
      this.Close();
    }
    /// <summary>
    /// Clearing the current cell here leaves no row highlighted when the form first appears.
    /// </summary>
    public void MyForm_Shown(object sender, EventArgs e)
    {
      // DataGridViewのCurrentCellにnullを設定
      this.DataGridView1.CurrentCell = null;
    }
    /// <summary>
    /// The ID and eye columns switch between readable text and CODE39 barcodes. Turning barcodes on
    /// wraps each value in '*'; turning them off trims the '*' marks, so toggling twice gives back
    /// the same value.
    /// </summary>
    private void CheckBox1_CheckedChanged(object sender, EventArgs e)
    {
      // Checked shows plain text: the '*' marks are trimmed and a normal face is set. Example:
      // "*00001234*" shows as "00001234", and unchecking gives back "*00001234*".
      if (CheckBox1.Checked)
      {
        for (int i = 0; i < DataGridView1.RowCount; i++)
        {
          DataGridView1[4, i].Value = Conversions.ToString(DataGridView1[4, i].Value).Trim('*');
          DataGridView1[5, i].Value = Conversions.ToString(DataGridView1[5, i].Value).Trim('*');
          DataGridView1[4, i].Style.Font = new Font("MS UI Gothic", 22.0f);
          DataGridView1[5, i].Style.Font = new Font("MS UI Gothic", 22.0f);
        }
      }
      else
      {
        // Unchecked wraps the values again and sets the CODE39 face, the form that PrintPage draws
        // as barcodes.
        for (int i = 0; i < DataGridView1.RowCount; i++)
        {
          DataGridView1[4, i].Value = Operators.ConcatenateObject(Operators.ConcatenateObject("*", DataGridView1[4, i].Value), "*");
          DataGridView1[5, i].Value = Operators.ConcatenateObject(Operators.ConcatenateObject("*", DataGridView1[5, i].Value), "*");
          DataGridView1[4, i].Style.Font = new Font("CODE39", 18.0f);
          DataGridView1[5, i].Style.Font = new Font("CODE39", 18.0f);
        }
      }
    }
    /// <summary>
    /// Switching the print mode flips the text display. With preview selected, the grid shows
    /// barcodes to match the printed page.
    /// </summary>
    private void RadioButton2_CheckedChanged(object sender, EventArgs e)
    {
      // When CheckBox1 is disabled because the font is missing, the else branch sets it checked,
      // so the grid keeps showing plain text.
      if (CheckBox1.Enabled && CheckBox1.Checked)
        CheckBox1.Checked = false;
      else
      {
        CheckBox1.Checked = true;
      }
    }
    /// <summary>
    /// Moves one date back. The Azure background marks which of Label5 to Label11 holds the current
    /// date. Only the date text changes; rows are then shown or hidden by their cell 6 value.
    /// </summary>
    private void Button2_Click(object sender, EventArgs e)
    {
      // sDate receives the date of the label that becomes current, and it chooses which rows are
      // shown below.
      string sDate = "";
      int i;
      for (i = 5; i <= 11; i++)
      {
        // The button is disabled once neither Label5 nor Label6 has the Control background
        // color. Its state is worked out from the labels before they change.
        if (i > 6 && Label5.BackColor == System.Drawing.Color.FromKnownColor(KnownColor.Control) && Label6.BackColor == System.Drawing.Color.FromKnownColor(KnownColor.Control))
        {
          // Example: with Label7 current, Label5 and Label6 both have the Control color, so Back
          // stays on and the move lands on Label6. With Label6 current it turns off and the move
          // lands on Label5.
          Button2.Enabled = true;
          break;
        }
        else
        {
          Button2.Enabled = false;
        }
      }

      for (i = 5; i <= 11; i++)
      {
        // The Azure marker moves from label i to label i - 1. The i > 5 test keeps Label5 as the
        // first date, so nothing moves while Label5 is current.
        if (((Label)Controls["Label" + Conversions.ToString(i)]).BackColor == System.Drawing.Color.Azure && i > 5)
        {
          ((Label)Controls["Label" + Conversions.ToString(i)]).BackColor = System.Drawing.Color.FromKnownColor(KnownColor.Control);
          ((Label)Controls["Label" + Conversions.ToString(i - 1)]).BackColor = System.Drawing.Color.Azure;
          sDate = ((Label)Controls["Label" + Conversions.ToString(i - 1)]).Text;
          Label1.Text = "IOL使用記録(" + sDate + ")";
          break;
        }
      }

      // A later date exists after a step back, so Next is enabled.
      Button3.Enabled = true;
      // Paging restarts at page 1 for the new date.
      intPageCnt = 0;
      intPageCnt1 = 1;
      TotalPrint = 0;
      // This recounts the chosen date's rows to set the page total. Printing uses these hidden
      // flags to pick its rows.
      for (int i1 = 0; i1 < DataGridView1.RowCount; i1++)
      {
        if (Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i1].Cells[6].Value, sDate, false))
        {
          DataGridView1.Rows[i1].Visible = true;
          intPageCnt = intPageCnt + 1;
          TotalPrint = TotalPrint + 1;
        }
        else
        {
          DataGridView1.Rows[i1].Visible = false;
        }
      }
      // Ceiling of the row count over 8. For example, 9 rows give 2 pages and 8 rows give 1.
      if (intPageCnt % 8 == 0)
        intPageCnt /= 8;
      else
      {
        intPageCnt = 1 + intPageCnt / 8;
      }

      Label12.Text = Conversions.ToString(intPageCnt1) + " / " + Conversions.ToString(intPageCnt);
      // Label12 is shown again when the new date needs more than one page.
      if (intPageCnt == 1)
        Label12.Visible = false;
      else
      {
        Label12.Visible = true;
      }
    }
    /// <summary>
    /// Moves one date forward. It mirrors Button2_Click and stops at Label11 or at the first empty
    /// label.
    /// </summary>
    private void Button3_Click(object sender, EventArgs e)
    {
      string sDate = "";
      int i;
      for (i = 5; i <= 11; i++)
      {
        // Next stays enabled only if a date exists two labels ahead of the current one, since
        // after this move the new current date is one ahead.
        if (i < 10 && (((Label)Controls["Label" + Conversions.ToString(i)]).BackColor == System.Drawing.Color.Azure && (Operators.CompareString(((Label)Controls["Label" + Conversions.ToString(i + 2)]).Text, "", false) != 0)))
        {
          // Example: with Label5 current, Next stays on only if Label7 holds a date, because after
          // this click Label6 is current.
          Button3.Enabled = true;
          break;
        }
        else
        {
          Button3.Enabled = false;
        }
      }

      for (i = 5; i <= 11; i++)
      {
        // The marker moves from label i to label i + 1. The i < 11 test stops at Label11, and the
        // text test requires the current label to hold a date.
        if (((Label)Controls["Label" + Conversions.ToString(i)]).BackColor == System.Drawing.Color.Azure && i < 11 && (Operators.CompareString(((Label)Controls["Label" + Conversions.ToString(i)]).Text, "", false) != 0))
        {
          ((Label)Controls["Label" + Conversions.ToString(i)]).BackColor = System.Drawing.Color.FromKnownColor(KnownColor.Control);
          ((Label)Controls["Label" + Conversions.ToString(i + 1)]).BackColor = System.Drawing.Color.Azure;
          sDate = ((Label)Controls["Label" + Conversions.ToString(i + 1)]).Text;
          Label1.Text = "IOL使用記録(" + sDate + ")";
          break;
        }
      }

      // An earlier date exists after a step forward, so Back is enabled.
      Button2.Enabled = true;
      intPageCnt = 0;
      intPageCnt1 = 1;
      TotalPrint = 0;
      // Rows whose date equals sDate are shown and the rest hidden, and the page total is rebuilt
      // from the shown rows.
      for (int i1 = 0; i1 < DataGridView1.RowCount; i1++)
      {
        if (Operators.ConditionalCompareObjectEqual(DataGridView1.Rows[i1].Cells[6].Value, sDate, false))
        {
          DataGridView1.Rows[i1].Visible = true;
          intPageCnt = intPageCnt + 1;
          TotalPrint = TotalPrint + 1;
        }
        else
        {
          DataGridView1.Rows[i1].Visible = false;
        }
      }
      // Ceiling of the row count over 8, as in Button2_Click.
      if (intPageCnt % 8 == 0)
        intPageCnt /= 8;
      else
      {
        intPageCnt = 1 + intPageCnt / 8;
      }

      Label12.Text = Conversions.ToString(intPageCnt1) + " / " + Conversions.ToString(intPageCnt);
      if (intPageCnt == 1)
        Label12.Visible = false;
      else
      {
        Label12.Visible = true;
      }
    }
    private void ComboBox6_TextChanged(object sender, EventArgs e)
    {
      // Printing is disabled for printer names that contain "リダイレクト" anywhere after the first
      // character. A match at index 0 returns 0 and is not caught. Otherwise it needs a printer,
      // the CODE39 font (CheckBox1 is enabled once Form6_Load finds it) and a row.
      if (ComboBox6.Text.IndexOf("リダイレクト") > 0)
        Button1.Enabled = false;
      else
      {
        Button1.Enabled = ComboBox6.Enabled && CheckBox1.Enabled && DataGridView1.RowCount > 0;
      }
    }
  }
}
