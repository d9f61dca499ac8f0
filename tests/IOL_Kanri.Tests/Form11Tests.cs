/*
 * Checks the backup-restore window against a NAS folder of .imd files. Only files named as a date
 * are listed, ordered by how many register lines each holds, largest first, and a row click names
 * the copy it would make. With no such file the restore button is disabled.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace IOL_Kanri.Tests
{
    [Collection("Forms")]
    public class Form11Tests
    {
        /// <summary>
        /// One register line; Write repeats it to give a file a known line count.
        /// </summary>
        private static readonly string[] Register = { "1,HOYA,XY1,S1,+21.0,1234,患者,R,2026/12/01,2026/10/01,,2029/12/31" };

        private static void Write(TempNas nas, string name, int iols)
        {
            File.WriteAllText(nas.Path + "/" + name, string.Concat(Enumerable.Repeat(Register[0] + "\r\n", iols)));
        }

        [Fact]
        public void Load_ListsTheDatedBackups_LargestFirst()
        {
            using (var nas = new TempNas(Register))
            {
                Write(nas, "IOL_Bak.imd", 30);
                Write(nas, "old-copy.imd", 40);
                Write(nas, "2026-12-01.imd", 5);
                Write(nas, "2026-12-08.imd", 20);
                Write(nas, "2026-11-24.imd", 8);
                var form = new Form11();
                form.Show();
                // The expected size column: the file's byte length with thousands separators, as
                // the {0:#,0} format gives.
                var size = (Func<string, string>)(name => string.Format("{0:#,0}", new FileInfo(nas.Path + "/" + name).Length));
                Assert.Equal(new[]
                {
                    new object[] { 1, "2026-12-08", size("2026-12-08.imd"), "20" },
                    new object[] { 2, "2026-11-24", size("2026-11-24.imd"), "8" },
                    new object[] { 3, "2026-12-01", size("2026-12-01.imd"), "5" },
                }, form.DataGridView1.Rows.Cast<DataGridViewRow>().Select(r => r.Cells.Cast<DataGridViewCell>().Select(c => c.Value).ToArray()));
                // Twenty lines pass a thousand bytes, so the separator must appear.
                Assert.Contains(",", size("2026-12-08.imd"));
                Assert.True(form.Button1.Enabled);

                // Clicking row 1 picks the second listed backup, the eight-line file, as the one
                // to copy over IOL.imd.
                TempNas.Call(form, "DataGridView1_CellClick", form.DataGridView1, new DataGridViewCellEventArgs(1, 1));
                Assert.Equal("2026-11-24.imd → IOL.imd へコピー", form.Label3.Text);
                form.Close();
            }
        }

        [Fact]
        public void Load_WithNoBackups_DisablesTheRestore()
        {
            // Only IOL.imd is in the folder, so nothing is listed.
            using (var nas = new TempNas(Register))
            {
                var form = new Form11();
                form.Show();
                Assert.Equal(0, form.DataGridView1.RowCount);
                Assert.Equal("バックアップファイルが存在しませんので復元出来ません。", form.Label1.Text);
                Assert.False(form.Button1.Enabled);
                form.Close();
            }
        }
    }
}
