using System;
using System.IO;
using System.Text;
using System.Windows.Forms;

namespace IOL_Kanri
{
    public partial class Form1
    {
        public Form1()
        {
            this.Load += this.Form1_Load;
            InitializeComponent();
        }

        /// <summary>
        /// Reads the register from IOL.imd, latest use first, and fills the usage list with the
        /// IOLs of the seven latest use dates, one for each of Form6's day labels.
        /// </summary>
        private void Form1_Load(object sender, EventArgs e)
        {
            this.Label13.Text = My.MySettingsProperty.Settings.Name;

            // The NAS copy is read; the copy in the user's Personal folder stands in when the NAS
            // folder has none.
            string file = My.MySettingsProperty.Settings.NAS + @"\" + "IOL.imd";
            if (!File.Exists(file))
                file = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + @"\" + "IOL.imd";
            if (File.Exists(file))
            {
                foreach (string line in File.ReadAllLines(file, Encoding.GetEncoding("shift_jis")))
                {
                    if (line == "")
                        continue;
                    // Missing fields are filled with "", so no cell of the register is null.
                    string[] fields = (line + new string(',', 11)).Split(',');
                    Array.Resize(ref fields, 12);
                    this.DataGridView1.Rows.Add(fields);
                }
            }

            this.DataGridView1.Sort(new CustomComparer1(SortOrder.Descending));
            this.DataGridView1.Columns[8].HeaderCell.SortGlyphDirection = SortOrder.Descending;

            // The register is in use-date order, so each use date's rows stand together.
            string day = "";
            int days = 0;
            foreach (DataGridViewRow row in this.DataGridView1.Rows)
            {
                string used = (string)row.Cells[8].Value;
                if (used == "")
                    continue;
                if (used != day)
                {
                    day = used;
                    days = days + 1;
                    if (days > 7)
                        break;
                }
                this.DataGridView3.Rows.Add(row.Cells[0].Value, row.Cells[5].Value, row.Cells[6].Value, row.Cells[7].Value, row.Cells[3].Value, row.Cells[4].Value, used);
            }
        }

        /// <summary>
        /// Sorts the register by use date (column 8) or by column 11, the other way round at each
        /// click.
        /// </summary>
        private void DataGridView1_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            if (e.ColumnIndex != 8 && e.ColumnIndex != 11)
                return;
            DataGridViewColumn column = this.DataGridView1.Columns[e.ColumnIndex];
            SortOrder order = column.HeaderCell.SortGlyphDirection == SortOrder.Ascending ? SortOrder.Descending : SortOrder.Ascending;
            if (e.ColumnIndex == 8)
                this.DataGridView1.Sort(new CustomComparer1(order));
            else
                this.DataGridView1.Sort(new CustomComparer2(order));
            this.DataGridView1.Columns[8].HeaderCell.SortGlyphDirection = SortOrder.None;
            this.DataGridView1.Columns[11].HeaderCell.SortGlyphDirection = SortOrder.None;
            column.HeaderCell.SortGlyphDirection = order;
        }

        private void ComboBox3_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (this.ComboBox3.SelectedIndex)
            {
                case 1:
                    this.ShowForm6();
                    break;
                case 2:
                    new Form8().Show();
                    break;
                case 3:
                    new Form11().ShowDialog(this);
                    this.ComboBox3.SelectedIndex = 0;
                    // After a restore, Application.Restart has started the program anew and closed
                    // this window; under Mono its quit ends only the dialog's loop, so this process
                    // is ended here.
                    if (this.IsDisposed)
                        Environment.Exit(0);
                    break;
            }
        }

        // Form6 resets the border when it closes, and leaves ComboBox3 alone while it is set.
        private void Label56_Click(object sender, EventArgs e)
        {
            this.Label56.BorderStyle = BorderStyle.FixedSingle;
            this.ShowForm6();
        }

        // Form6 puts TopMost back when it closes.
        private void ShowForm6()
        {
            this.TopMost = false;
            new Form6().Show();
        }
    }
}
