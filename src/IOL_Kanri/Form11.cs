/*
 * Lists backup .imd files from the NAS folder in settings and restores a chosen one as the live
 * IOL.imd. Load fills, sorts, numbers and formats the grid, and a cell click previews the copy
 * steps in the labels. The select button backs up IOL.imd, copies the chosen file over it on the
 * NAS and in the Personal folder, then restarts the application.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using static IOL_Kanri.My.MyProject;

namespace IOL_Kanri
{
    public partial class Form11
    {
        public Form11()
        {
            this.Load += this.Form11_Load;
            InitializeComponent();
        }

        private void Form11_Load(object sender, EventArgs e)
        {
            this.Text = "復元ファイル選択";
            this.Label1.Text = "復元するバックアップファイルを選択して下さい";
            this.Label2.Text = "";
            this.Label3.Text = "";
            this.Button1.Text = "選　択";
            this.Button2.Text = "キャンセル";

            Type tp = typeof(DataGridView);
            // DoubleBuffered is not public on DataGridView, so it is set through reflection to
            // reduce redraw flicker.
            PropertyInfo aProp = tp.GetProperty("DoubleBuffered", BindingFlags.Instance | BindingFlags.NonPublic);
            aProp.SetValue(this.DataGridView1, true, null);

            foreach (var file in Directory.EnumerateFiles(My.MySettingsProperty.Settings.NAS, "*.imd", SearchOption.TopDirectoryOnly))
            {
                // Only 14-character names ending ".imd" qualify, so the stem is ten characters and
                // IOL.imd and IOL_Bak.imd are skipped. The last cell is the upper bound of the
                // split on '\r': three carriage returns give four parts, so 3.
                if (Path.GetFileName(file).Length == 14 && Path.GetFileName(file).Substring(10) == ".imd")
                    this.DataGridView1.Rows.Add(null, Path.GetFileName(file).Substring(0, 10),
                              FileSystem.FileLen(file), Information.UBound(My.MyProject.Computer.FileSystem.ReadAllText(file).Split('\r'), 1));
            }

            this.DataGridView1.Sort(this.DataGridView1.Columns[1], ListSortDirection.Descending);
            // The later sort sets the final order, and column 2 still holds numbers here, so rows
            // are ordered by size.
            this.DataGridView1.Sort(this.DataGridView1.Columns[2], ListSortDirection.Descending);

            // Numbering runs after sorting so it follows display order. The numbers become grouped
            // strings, so 12345 becomes "12,345".
            for (int i = 0; i < this.DataGridView1.RowCount; i++)
            {
                this.DataGridView1[0, i].Value = i + 1;
                this.DataGridView1[2, i].Value = string.Format("{0:#,0}", this.DataGridView1[2, i].Value);
                this.DataGridView1[3, i].Value = string.Format("{0:#,0}", this.DataGridView1[3, i].Value);
            }

            // The 20 extra pixels make room for the vertical scroll bar. With no rows, the select
            // button is disabled, which keeps Button1_Click away from an empty grid.
            if (this.DataGridView1.RowCount > 18)
                this.DataGridView1.Width = this.DataGridView1.Width + 20;
            else if (this.DataGridView1.RowCount == 0)
            {
                this.Label1.Text = "バックアップファイルが存在しませんので復元出来ません。";
                this.Button1.Enabled = false;
            }

            this.DataGridView1.ClearSelection();
        }

        private void Button2_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            // With MultiSelect off, at most one row is selected. If none is, index stays 0 and the
            // first row is restored.
            int index = default;
            foreach (DataGridViewRow row in this.DataGridView1.SelectedRows)
                index = row.Index;
            var result = MessageBox.Show(this.DataGridView1[1, index].Value + " のバックアップファイルからデータを復元しますか？", "データ復元", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (result == DialogResult.Yes)
            {
                MessageBox.Show("現在のデータファイルは　IOL_Bak.imd　へバックアップされます。", "データ復元", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1);
                // IOL.imd is copied to IOL_Bak.imd before it is overwritten, so the data from
                // before the restore is kept.
                File.Delete(My.MySettingsProperty.Settings.NAS + @"\" + "IOL_Bak.imd");
                File.Copy(My.MySettingsProperty.Settings.NAS + @"\" + "IOL.imd", My.MySettingsProperty.Settings.NAS + @"\" + "IOL_Bak.imd", true);
                File.Delete(My.MySettingsProperty.Settings.NAS + @"\" + "IOL.imd");
                File.Copy(My.MySettingsProperty.Settings.NAS + @"\" + this.DataGridView1[1, index].Value + ".imd", My.MySettingsProperty.Settings.NAS + @"\" + "IOL.imd", true);
                File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.Personal) +
                          @"\" + "IOL.imd");
                File.Copy(My.MySettingsProperty.Settings.NAS + "\\" + this.DataGridView1[1, index].Value + ".imd", Environment.GetFolderPath(Environment.SpecialFolder.Personal) + @"\" + "IOL.imd", true);
                MessageBox.Show("IOL管理ソフトの再起動が必要です。一旦終了します。再起動して下さい。", "要再起動", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1);
                Application.Restart();
                this.Close();
            }
        }

        private void DataGridView1_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            // The clicked row: under Mono, CellClick comes before the selection moves to it.
            int index = e.RowIndex;
            if (index >= 0)
            {
                // Previews the two copy steps that the select button would perform for this row.
                this.Label2.Text = "IOL.imd → IOL_Bak.imd へバックアップ";
                this.Label3.Text = this.DataGridView1[1, index].Value + ".imd → IOL.imd へコピー";
            }
        }
    }
}
