using Microsoft.VisualBasic.CompilerServices;

namespace IOL_Kanri
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated]
    public partial class Form11 : global::System.Windows.Forms.Form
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
            global::System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle1 = new global::System.Windows.Forms.DataGridViewCellStyle();
            global::System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle2 = new global::System.Windows.Forms.DataGridViewCellStyle();
            global::System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle3 = new global::System.Windows.Forms.DataGridViewCellStyle();
            global::System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle4 = new global::System.Windows.Forms.DataGridViewCellStyle();
            DataGridView1 = new global::System.Windows.Forms.DataGridView();
            Column4 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column1 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column2 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Column3 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Label1 = new global::System.Windows.Forms.Label();
            Button1 = new global::System.Windows.Forms.Button();
            Button2 = new global::System.Windows.Forms.Button();
            Label2 = new global::System.Windows.Forms.Label();
            Label3 = new global::System.Windows.Forms.Label();
            ((global::System.ComponentModel.ISupportInitialize)DataGridView1).BeginInit();
            SuspendLayout();
            // 
            // DataGridView1
            // 
            DataGridView1.AllowUserToAddRows = false;
            DataGridView1.AllowUserToDeleteRows = false;
            DataGridView1.AllowUserToResizeColumns = false;
            DataGridView1.AllowUserToResizeRows = false;
            DataGridViewCellStyle1.Alignment = global::System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            DataGridViewCellStyle1.BackColor = global::System.Drawing.SystemColors.Control;
            DataGridViewCellStyle1.Font = new global::System.Drawing.Font("MS UI Gothic", 9F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            DataGridViewCellStyle1.ForeColor = global::System.Drawing.SystemColors.WindowText;
            DataGridViewCellStyle1.SelectionBackColor = global::System.Drawing.SystemColors.Highlight;
            DataGridViewCellStyle1.SelectionForeColor = global::System.Drawing.SystemColors.HighlightText;
            DataGridViewCellStyle1.WrapMode = global::System.Windows.Forms.DataGridViewTriState.True;
            DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1;
            DataGridView1.ColumnHeadersHeightSizeMode = global::System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            DataGridView1.Columns.AddRange(new global::System.Windows.Forms.DataGridViewColumn[]
            {
                Column4,
                Column1,
                Column2,
                Column3
            });
            DataGridViewCellStyle2.Alignment = global::System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            DataGridViewCellStyle2.BackColor = global::System.Drawing.SystemColors.Window;
            DataGridViewCellStyle2.Font = new global::System.Drawing.Font("MS UI Gothic", 9F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            DataGridViewCellStyle2.ForeColor = global::System.Drawing.SystemColors.ControlText;
            DataGridViewCellStyle2.SelectionBackColor = global::System.Drawing.SystemColors.Highlight;
            DataGridViewCellStyle2.SelectionForeColor = global::System.Drawing.SystemColors.HighlightText;
            DataGridViewCellStyle2.WrapMode = global::System.Windows.Forms.DataGridViewTriState.False;
            DataGridView1.DefaultCellStyle = DataGridViewCellStyle2;
            DataGridView1.Location = new global::System.Drawing.Point(34, 51);
            DataGridView1.MultiSelect = false;
            DataGridView1.Name = "DataGridView1";
            DataGridView1.ReadOnly = true;
            DataGridView1.RowHeadersVisible = false;
            DataGridView1.RowTemplate.Height = 21;
            DataGridView1.ScrollBars = global::System.Windows.Forms.ScrollBars.Vertical;
            DataGridView1.SelectionMode = global::System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            DataGridView1.Size = new global::System.Drawing.Size(270, 396);
            DataGridView1.TabIndex = 0;
            // 
            // Column4
            // 
            Column4.HeaderText = "";
            Column4.Name = "Column4";
            Column4.ReadOnly = true;
            Column4.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.Programmatic;
            Column4.Width = 30;
            // 
            // Column1
            // 
            Column1.HeaderText = "日付";
            Column1.Name = "Column1";
            Column1.ReadOnly = true;
            Column1.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.Programmatic;
            Column1.Width = 80;
            // 
            // Column2
            // 
            DataGridViewCellStyle3.Alignment = global::System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            Column2.DefaultCellStyle = DataGridViewCellStyle3;
            Column2.HeaderText = "サイズ";
            Column2.Name = "Column2";
            Column2.ReadOnly = true;
            Column2.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.Programmatic;
            Column2.Width = 80;
            // 
            // Column3
            // 
            DataGridViewCellStyle4.Alignment = global::System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            Column3.DefaultCellStyle = DataGridViewCellStyle4;
            Column3.HeaderText = "IOL数";
            Column3.Name = "Column3";
            Column3.ReadOnly = true;
            Column3.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.Programmatic;
            Column3.Width = 80;
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Font = new global::System.Drawing.Font("MS UI Gothic", 12F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            Label1.Location = new global::System.Drawing.Point(31, 20);
            Label1.Name = "Label1";
            Label1.Size = new global::System.Drawing.Size(52, 16);
            Label1.TabIndex = 1;
            Label1.Text = "Label1";
            // 
            // Button1
            // 
            Button1.Font = new global::System.Drawing.Font("MS UI Gothic", 14.25F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            Button1.Location = new global::System.Drawing.Point(34, 468);
            Button1.Name = "Button1";
            Button1.Size = new global::System.Drawing.Size(106, 34);
            Button1.TabIndex = 2;
            Button1.Text = "Button1";
            Button1.UseVisualStyleBackColor = true;
            // 
            // Button2
            // 
            Button2.Font = new global::System.Drawing.Font("MS UI Gothic", 14.25F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            Button2.Location = new global::System.Drawing.Point(198, 468);
            Button2.Name = "Button2";
            Button2.Size = new global::System.Drawing.Size(106, 34);
            Button2.TabIndex = 3;
            Button2.Text = "Button2";
            Button2.UseVisualStyleBackColor = true;
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Font = new global::System.Drawing.Font("MS UI Gothic", 12F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            Label2.Location = new global::System.Drawing.Point(38, 518);
            Label2.Name = "Label2";
            Label2.Size = new global::System.Drawing.Size(52, 16);
            Label2.TabIndex = 4;
            Label2.Text = "Label2";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Font = new global::System.Drawing.Font("MS UI Gothic", 12F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            Label3.Location = new global::System.Drawing.Point(38, 543);
            Label3.Name = "Label3";
            Label3.Size = new global::System.Drawing.Size(52, 16);
            Label3.TabIndex = 5;
            Label3.Text = "Label3";
            // 
            // Form11
            // 
            AutoScaleDimensions = new global::System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            BackColor = global::System.Drawing.Color.Gainsboro;
            ClientSize = new global::System.Drawing.Size(358, 572);
            Controls.Add(Label3);
            Controls.Add(Label2);
            Controls.Add(Button2);
            Controls.Add(Button1);
            Controls.Add(Label1);
            Controls.Add(DataGridView1);
            FormBorderStyle = global::System.Windows.Forms.FormBorderStyle.None;
            Name = "Form11";
            StartPosition = global::System.Windows.Forms.FormStartPosition.CenterParent;
            Text = "Form11";
            ((global::System.ComponentModel.ISupportInitialize)DataGridView1).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
        private global::System.ComponentModel.IContainer components;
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
                global::System.Windows.Forms.DataGridViewCellEventHandler val = DataGridView1_CellClick;
                if (_DataGridView1 != null)
                    _DataGridView1.CellClick -= val;
                _DataGridView1 = value;
                if (_DataGridView1 != null)
                    _DataGridView1.CellClick += val;
            }
        }

        private global::System.Windows.Forms.Label _Label1;

        internal virtual global::System.Windows.Forms.Label Label1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label1;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        private global::System.Windows.Forms.Button _Button1;

        internal virtual global::System.Windows.Forms.Button Button1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Button1;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                global::System.EventHandler val = Button1_Click;
                if (_Button1 != null)
                    _Button1.Click -= val;
                _Button1 = value;
                if (_Button1 != null)
                    _Button1.Click += val;
            }
        }

        private global::System.Windows.Forms.Button _Button2;

        internal virtual global::System.Windows.Forms.Button Button2
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Button2;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                global::System.EventHandler val = Button2_Click;
                if (_Button2 != null)
                    _Button2.Click -= val;
                _Button2 = value;
                if (_Button2 != null)
                    _Button2.Click += val;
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

        private global::System.Windows.Forms.Label _Label2;

        internal virtual global::System.Windows.Forms.Label Label2
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label2;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        private global::System.Windows.Forms.Label _Label3;

        internal virtual global::System.Windows.Forms.Label Label3
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label3;
            }

            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }
    }
}
