using Microsoft.VisualBasic.CompilerServices;

namespace IOL_Kanri
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated]
    public partial class Form1 : global::System.Windows.Forms.Form
    {
        // Form は、Dispose を使用してコンポーネント一覧をクリーンアップします。
        [global::System.Diagnostics.DebuggerNonUserCode]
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

        // メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        // 変更するには、デザイナ を使用してください。
        // コード エディタ を使用して、修正しないでください。
        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            Label13 = new global::System.Windows.Forms.Label();
            ComboBox3 = new global::System.Windows.Forms.ComboBox();
            Label56 = new global::System.Windows.Forms.Label();
            CheckBox1 = new global::System.Windows.Forms.CheckBox();
            DataGridView1 = new global::System.Windows.Forms.DataGridView();
            Column1 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column2 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column3 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column4 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column5 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column6 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column7 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column8 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column9 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column10 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column11 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column12 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            DataGridView3 = new global::System.Windows.Forms.DataGridView();
            Column13 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column14 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column15 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column16 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column17 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column18 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column19 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            ((global::System.ComponentModel.ISupportInitialize)DataGridView1).BeginInit();
            ((global::System.ComponentModel.ISupportInitialize)DataGridView3).BeginInit();
            SuspendLayout();
            // 
            // Label13
            // 
            Label13.AutoSize = true;
            Label13.Font = new global::System.Drawing.Font("MS UI Gothic", 14.25F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            Label13.Location = new global::System.Drawing.Point(12, 12);
            Label13.Name = "Label13";
            Label13.Size = new global::System.Drawing.Size(64, 19);
            Label13.TabIndex = 0;
            Label13.Text = "Label13";
            // 
            // ComboBox3
            // 
            ComboBox3.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            ComboBox3.FormattingEnabled = true;
            ComboBox3.Items.AddRange(new object[]
            {
                "",
                "IOLバーコードシール貼付台紙印刷",
                "IOL請求書印刷",
                "復元ファイル選択"
            });
            ComboBox3.Location = new global::System.Drawing.Point(680, 12);
            ComboBox3.Name = "ComboBox3";
            ComboBox3.Size = new global::System.Drawing.Size(220, 20);
            ComboBox3.TabIndex = 1;
            // 
            // Label56
            // 
            Label56.AutoSize = true;
            Label56.Font = new global::System.Drawing.Font("MS UI Gothic", 12F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            Label56.Location = new global::System.Drawing.Point(920, 14);
            Label56.Name = "Label56";
            Label56.Size = new global::System.Drawing.Size(70, 16);
            Label56.TabIndex = 2;
            Label56.Text = "シール印刷";
            // 
            // CheckBox1
            // 
            CheckBox1.AutoSize = true;
            CheckBox1.Location = new global::System.Drawing.Point(1010, 14);
            CheckBox1.Name = "CheckBox1";
            CheckBox1.Size = new global::System.Drawing.Size(48, 16);
            CheckBox1.TabIndex = 3;
            CheckBox1.Text = "印刷";
            CheckBox1.UseVisualStyleBackColor = true;
            // 
            // DataGridView1
            // 
            DataGridView1.AllowUserToAddRows = false;
            DataGridView1.AllowUserToDeleteRows = false;
            DataGridView1.AllowUserToResizeRows = false;
            DataGridView1.ColumnHeadersHeightSizeMode = global::System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            DataGridView1.Columns.AddRange(new global::System.Windows.Forms.DataGridViewColumn[]
            {
                Column1,
                Column2,
                Column3,
                Column4,
                Column5,
                Column6,
                Column7,
                Column8,
                Column9,
                Column10,
                Column11,
                Column12
            });
            DataGridView1.Location = new global::System.Drawing.Point(12, 44);
            DataGridView1.Name = "DataGridView1";
            DataGridView1.ReadOnly = true;
            DataGridView1.RowHeadersVisible = false;
            DataGridView1.RowTemplate.Height = 21;
            DataGridView1.SelectionMode = global::System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            DataGridView1.Size = new global::System.Drawing.Size(1060, 460);
            DataGridView1.TabIndex = 4;
            // 
            // Column1
            // 
            Column1.HeaderText = "No";
            Column1.Name = "Column1";
            Column1.ReadOnly = true;
            Column1.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column1.Width = 40;
            // 
            // Column2
            // 
            Column2.HeaderText = "メーカー";
            Column2.Name = "Column2";
            Column2.ReadOnly = true;
            Column2.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column2.Width = 100;
            // 
            // Column3
            // 
            Column3.HeaderText = "型番";
            Column3.Name = "Column3";
            Column3.ReadOnly = true;
            Column3.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column3.Width = 100;
            // 
            // Column4
            // 
            Column4.HeaderText = "シリアル";
            Column4.Name = "Column4";
            Column4.ReadOnly = true;
            Column4.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column4.Width = 110;
            // 
            // Column5
            // 
            Column5.HeaderText = "度数";
            Column5.Name = "Column5";
            Column5.ReadOnly = true;
            Column5.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column5.Width = 60;
            // 
            // Column6
            // 
            Column6.HeaderText = "患者ID";
            Column6.Name = "Column6";
            Column6.ReadOnly = true;
            Column6.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column6.Width = 80;
            // 
            // Column7
            // 
            Column7.HeaderText = "氏名";
            Column7.Name = "Column7";
            Column7.ReadOnly = true;
            Column7.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column7.Width = 110;
            // 
            // Column8
            // 
            Column8.HeaderText = "術側";
            Column8.Name = "Column8";
            Column8.ReadOnly = true;
            Column8.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column8.Width = 40;
            // 
            // Column9
            // 
            Column9.HeaderText = "使用日";
            Column9.Name = "Column9";
            Column9.ReadOnly = true;
            Column9.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.Programmatic;
            Column9.Width = 85;
            // 
            // Column10
            // 
            Column10.HeaderText = "入荷日";
            Column10.Name = "Column10";
            Column10.ReadOnly = true;
            Column10.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column10.Width = 85;
            // 
            // Column11
            // 
            Column11.HeaderText = "備考";
            Column11.Name = "Column11";
            Column11.ReadOnly = true;
            Column11.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column11.Width = 120;
            // 
            // Column12
            // 
            Column12.HeaderText = "有効期限";
            Column12.Name = "Column12";
            Column12.ReadOnly = true;
            Column12.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.Programmatic;
            Column12.Width = 85;
            // 
            // DataGridView3
            // 
            DataGridView3.AllowUserToAddRows = false;
            DataGridView3.AllowUserToDeleteRows = false;
            DataGridView3.AllowUserToResizeRows = false;
            DataGridView3.ColumnHeadersHeightSizeMode = global::System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            DataGridView3.Columns.AddRange(new global::System.Windows.Forms.DataGridViewColumn[]
            {
                Column13,
                Column14,
                Column15,
                Column16,
                Column17,
                Column18,
                Column19
            });
            DataGridView3.Location = new global::System.Drawing.Point(12, 516);
            DataGridView3.Name = "DataGridView3";
            DataGridView3.ReadOnly = true;
            DataGridView3.RowHeadersVisible = false;
            DataGridView3.RowTemplate.Height = 21;
            DataGridView3.SelectionMode = global::System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            DataGridView3.Size = new global::System.Drawing.Size(1060, 240);
            DataGridView3.TabIndex = 5;
            // 
            // Column13
            // 
            Column13.HeaderText = "No";
            Column13.Name = "Column13";
            Column13.ReadOnly = true;
            Column13.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column13.Width = 40;
            // 
            // Column14
            // 
            Column14.HeaderText = "患者ID";
            Column14.Name = "Column14";
            Column14.ReadOnly = true;
            Column14.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column14.Width = 80;
            // 
            // Column15
            // 
            Column15.HeaderText = "氏名";
            Column15.Name = "Column15";
            Column15.ReadOnly = true;
            Column15.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column15.Width = 110;
            // 
            // Column16
            // 
            Column16.HeaderText = "術側";
            Column16.Name = "Column16";
            Column16.ReadOnly = true;
            Column16.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column16.Width = 40;
            // 
            // Column17
            // 
            Column17.HeaderText = "シリアル";
            Column17.Name = "Column17";
            Column17.ReadOnly = true;
            Column17.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column17.Width = 110;
            // 
            // Column18
            // 
            Column18.HeaderText = "度数";
            Column18.Name = "Column18";
            Column18.ReadOnly = true;
            Column18.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column18.Width = 60;
            // 
            // Column19
            // 
            Column19.HeaderText = "使用日";
            Column19.Name = "Column19";
            Column19.ReadOnly = true;
            Column19.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            Column19.Width = 85;
            // 
            // Form1
            // 
            AutoScaleDimensions = new global::System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new global::System.Drawing.Size(1084, 768);
            Controls.Add(DataGridView3);
            Controls.Add(DataGridView1);
            Controls.Add(CheckBox1);
            Controls.Add(Label56);
            Controls.Add(ComboBox3);
            Controls.Add(Label13);
            Name = "Form1";
            StartPosition = global::System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "IOL管理";
            TopMost = true;
            ((global::System.ComponentModel.ISupportInitialize)DataGridView1).EndInit();
            ((global::System.ComponentModel.ISupportInitialize)DataGridView3).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
        private global::System.ComponentModel.IContainer components;
        private global::System.Windows.Forms.Label _Label13;

        internal virtual global::System.Windows.Forms.Label Label13
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label13;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label13 = value;
            }
        }

        private global::System.Windows.Forms.ComboBox _ComboBox3;

        internal virtual global::System.Windows.Forms.ComboBox ComboBox3
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ComboBox3;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                global::System.EventHandler val = ComboBox3_SelectedIndexChanged;
                if (_ComboBox3 != null)
                    _ComboBox3.SelectedIndexChanged -= val;
                _ComboBox3 = value;
                if (_ComboBox3 != null)
                    _ComboBox3.SelectedIndexChanged += val;
            }
        }

        private global::System.Windows.Forms.Label _Label56;

        internal virtual global::System.Windows.Forms.Label Label56
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label56;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                global::System.EventHandler val = Label56_Click;
                if (_Label56 != null)
                    _Label56.Click -= val;
                _Label56 = value;
                if (_Label56 != null)
                    _Label56.Click += val;
            }
        }

        private global::System.Windows.Forms.CheckBox _CheckBox1;

        internal virtual global::System.Windows.Forms.CheckBox CheckBox1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _CheckBox1;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _CheckBox1 = value;
            }
        }

        private global::System.Windows.Forms.DataGridView _DataGridView1;

        internal virtual global::System.Windows.Forms.DataGridView DataGridView1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _DataGridView1;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                global::System.Windows.Forms.DataGridViewCellMouseEventHandler val = DataGridView1_ColumnHeaderMouseClick;
                if (_DataGridView1 != null)
                    _DataGridView1.ColumnHeaderMouseClick -= val;
                _DataGridView1 = value;
                if (_DataGridView1 != null)
                    _DataGridView1.ColumnHeaderMouseClick += val;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column1;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column1;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column1 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column2;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column2
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column2;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column2 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column3;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column3
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column3;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column3 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column4;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column4
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column4;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column4 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column5;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column5
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column5;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column5 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column6;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column6
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column6;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column6 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column7;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column7
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column7;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column7 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column8;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column8
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column8;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column8 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column9;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column9
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column9;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column9 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column10;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column10
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column10;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column10 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column11;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column11
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column11;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column11 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column12;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column12
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column12;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column12 = value;
            }
        }

        private global::System.Windows.Forms.DataGridView _DataGridView3;

        internal virtual global::System.Windows.Forms.DataGridView DataGridView3
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _DataGridView3;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _DataGridView3 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column13;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column13
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column13;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column13 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column14;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column14
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column14;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column14 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column15;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column15
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column15;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column15 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column16;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column16
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column16;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column16 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column17;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column17
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column17;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column17 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column18;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column18
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column18;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column18 = value;
            }
        }

        private global::System.Windows.Forms.DataGridViewTextBoxColumn _Column19;

        internal virtual global::System.Windows.Forms.DataGridViewTextBoxColumn Column19
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Column19;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Column19 = value;
            }
        }
    }
}
