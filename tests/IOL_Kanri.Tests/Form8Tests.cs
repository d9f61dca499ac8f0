/*
 * Checks the monthly invoice window. It keeps register lines used in the billed month and merges
 * lines with the same date, model and power into one row with a quantity. Each model is priced
 * from IOL.mst on the NAS, or else from the user's Personal folder, and the window totals both the
 * billed month and the month before. Label4 recalculates after edits. Printing runs the invoice
 * pages, 32 rows and then 35 a page, followed by a copy of them.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using Xunit;

namespace IOL_Kanri.Tests
{
    [Collection("Forms")]
    public class Form8Tests
    {
        // The invoice bills last month until the 25th and this month from the 26th.
        private static readonly DateTime Billed = DateTime.Now.Day > 25 ? DateTime.Now : DateTime.Now.AddMonths(-1);

        /// <summary>
        /// A used-IOL register line with the given model and power on the given day of the given
        /// month; every other field is fixed.
        /// </summary>
        private static string Used(string model, string power, DateTime month, int day)
        {
            return string.Format("1,HOYA,{0},S1,{1},1234,患者,R,{2:yyyy/MM}/{3:00},2026/01/01,,2029/12/31", model, power, month, day);
        }

        /// <summary>
        /// A master line with the model in field 1 and the price in field 18. The sixteen commas
        /// and the one before the price leave fields 2 to 17 empty.
        /// </summary>
        private static string Master(string model, object price)
        {
            return "M," + model + string.Concat(Enumerable.Repeat(",", 16)) + "," + price + ",";
        }

        /// <summary>
        /// Writes the NAS master in Shift JIS, ending in a blank line, then starts the main window
        /// before the invoice window.
        /// </summary>
        private static Form8 Open(TempNas nas, params string[] master)
        {
            File.WriteAllText(nas.Path + "/IOL.mst", string.Join("\r\n", master) + "\r\n\r\n", Encoding.GetEncoding("shift_jis"));
            nas.StartForm1();
            var form = new Form8();
            form.Show();
            return form;
        }

        private static object[][] Rows(Form8 form)
        {
            return form.DataGridView1.Rows.Cast<DataGridViewRow>().Select(r => r.Cells.Cast<DataGridViewCell>().Take(6).Select(c => c.Value).ToArray()).ToArray();
        }

        // Draws the next page of the job and tells whether another follows.
        private static bool PrintPage(Form8 form, Graphics graphics)
        {
            var bounds = new Rectangle(0, 0, 827, 1169);
            var e = new PrintPageEventArgs(graphics, bounds, bounds, new PageSettings());
            TempNas.Call(form, "PrintDocument1_PrintPage", form.PrintDocument1, e);
            return e.HasMorePages;
        }

        [Fact]
        public void Load_MergesTheBilledMonth_AndPricesItFromTheMaster()
        {
            // Six lines in the billed month, two in the month before, one in the month after and a
            // stock line; the three identical XY1 +21.0 lines should merge.
            var register = new[]
            {
                Used("XY1", "+21.0", Billed, 5), Used("XY1", "+21.0", Billed, 5), Used("XY1", "+21.0", Billed, 5),
                Used("XY1", "+22.0", Billed, 5), Used("ZCB00", "+21.0", Billed, 12), Used("NOPRICE", "+20.0", Billed, 20),
                Used("XY1", "+21.0", Billed.AddMonths(-1), 10), Used("ZCB00", "+22.0", Billed.AddMonths(-1), 11),
                Used("XY1", "+21.0", Billed.AddMonths(1), 1), "2,HOYA,XY1,S2,+23.0,,,,,2026/01/01,在庫,2030/01/01",
            };
            using (var nas = new TempNas(register))
            {
                Form8 form = Open(nas, Master("XY1", 20000), Master("ZCB00", 30000));
                string m = Billed.Month + "/";
                // The date shows as month/day, the power gets " D" appended, and a model absent
                // from the master takes 20,600. The amount is price times quantity, e.g. 20,000 ×
                // 3 = 60,000.
                Assert.Equal(new[]
                {
                    new object[] { m + "05", "XY1", "+21.0 D", "20,000", 3, "60,000" },
                    new object[] { m + "05", "XY1", "+22.0 D", "20,000", 1, "20,000" },
                    new object[] { m + "12", "ZCB00", "+21.0 D", "30,000", 1, "30,000" },
                    new object[] { m + "20", "NOPRICE", "+20.0 D", "20,600", 1, "20,600" },
                }, Rows(form));
                // 60,000 + 20,000 + 30,000 + 20,600 = 130,600. The month before holds one XY1 and
                // one ZCB00, 20,000 + 30,000 = 50,000, and the following month counts in neither
                // total.
                Assert.Equal("御請求金額： \\130,600-", form.Label4.Text);
                Assert.Equal("前月請求額：\\50,000-", form.TextBox1.Text);
                Assert.Equal("1 / 1", form.Label13.Text);
                form.Close();
            }
        }

        [Fact]
        public void Load_ReadsTheLocalMaster_WhenTheNasHasNone_AndSkipsAPricelessLine()
        {
            // The user's own master, read when the NAS folder has no IOL.mst; it is deleted once
            // the window has loaded.
            string local = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "/IOL.mst";
            using (var nas = new TempNas(new[] { Used("XY1", "+21.0", Billed, 5), Used("ZCB00", "+21.0", Billed, 6) }))
            {
                // A local master under 100 bytes is not copied to the NAS.
                File.WriteAllText(local, Master("XY1", "") + "\r\n" + Master("ZCB00", 30000) + "\r\n\r\n", Encoding.GetEncoding("shift_jis"));
                nas.StartForm1();
                var form = new Form8();
                form.Show();
                File.Delete(local);
                // XY1's empty price is passed over, so it takes the 20,600 that a model without a
                // price gets.
                Assert.Equal(new[] { "20,600", "30,000" }, Rows(form).Select(r => r[3]));
                form.Close();
            }
        }

        [Fact]
        public void Label4_RemovesEmptyRows_AndStopsAtAPartialRow()
        {
            using (var nas = new TempNas(new[] { Used("XY1", "+21.0", Billed, 5), Used("ZCB00", "+21.0", Billed, 6) }))
            {
                Form8 form = Open(nas, Master("XY1", 20000));
                // An empty row between the two, to be dropped by the recalculation.
                form.DataGridView1.Rows.Insert(1);
                form.DataGridView1[3, 0].Value = "21,000"; // an edited price, already formatted
                TempNas.Call(form, "Label4_Click", null, EventArgs.Empty);
                Assert.Equal(2, form.DataGridView1.RowCount);
                // The edited 21,000 plus ZCB00 at 20,600, since the master lists only XY1.
                Assert.Equal("御請求金額： \\41,600-", form.Label4.Text);
                Assert.True(form.Button1.Enabled);

                // A row with only a date and a model is partial: the recalculation shows an error
                // and leaves the grid editable.
                form.DataGridView1.Rows.Add("1/07", "XY1");
                TempNas.DismissingMessageBoxes(() => TempNas.Call(form, "Label4_Click", null, EventArgs.Empty));
                Assert.Equal("データエラー", form.Label4.Text);
                Assert.False(form.DataGridView1.ReadOnly);
                form.Close();
            }
        }

        [Fact]
        public void PrintPage_Prints32RowsThen35_ThenTheCopy()
        {
            // Seventy rows of the billed month, no two alike: three pages.
            var register = Enumerable.Range(0, 70).Select(i => Used("M" + i / 28, "+21.0", Billed, 1 + i % 28)).ToArray();
            using (var nas = new TempNas(register))
            using (var bitmap = new Bitmap(827, 1169))
            using (Graphics graphics = Graphics.FromImage(bitmap))
            {
                Form8 form = Open(nas);
                Assert.Equal("1 / 3", form.Label13.Text);
                Assert.True(form.CheckBox1.Checked);
                Func<bool> printPage = () => PrintPage(form, graphics);
                DataGridView grid = form.DataGridView1;
                Assert.True(printPage());
                // Column 6 gets 1 on each row drawn: the first page marks rows 0 to 31, the second
                // up to row 66.
                Assert.Equal(1, grid[6, 31].Value);
                Assert.Null(grid[6, 32].Value);
                Assert.True(printPage());
                Assert.Equal(1, grid[6, 66].Value);
                Assert.Null(grid[6, 67].Value);
                Assert.True(printPage()); // the last invoice page hands on to the copy
                // Once the copy is pending, CheckBox1 can no longer be changed.
                Assert.False(form.CheckBox1.Enabled);
                // The fourth page is the loop's first call; the cap of ten stops a job that never
                // ends.
                int pages = 4;
                while (printPage() && pages < 10)
                    pages++;
                Assert.Equal(6, pages); // three pages of the invoice, three of the copy

                // Rows deleted down to 32 and recalculated: the next job is one invoice page, then its copy.
                for (int i = 69; i >= 32; i--)
                    grid.Rows.RemoveAt(i);
                TempNas.Call(form, "Label4_Click", null, EventArgs.Empty);
                Assert.Equal("1 / 1", form.Label13.Text);
                Assert.True(printPage());
                Assert.Equal(1, grid[6, 0].Value); // drawn on the invoice
                Assert.False(printPage()); // the copy
                form.Close();
            }
        }

        [Fact]
        public void PrintPage_OnAFormDisabledByTheModalPreview_DrawsTheInvoiceThenTheCopy()
        {
            using (var nas = new TempNas(new[] { Used("XY1", "+21.0", Billed, 5) }))
            using (var bitmap = new Bitmap(827, 1169))
            using (Graphics graphics = Graphics.FromImage(bitmap))
            {
                Form8 form = Open(nas, Master("XY1", 20000));
                // Mono's modal preview disables the forms behind it, so their controls read as disabled.
                form.Enabled = false;
                Assert.True(PrintPage(form, graphics)); // the invoice hands on to the copy
                Assert.Equal(1, form.DataGridView1[6, 0].Value);
                // CopyPass is true between the invoice and its copy, and false again once the job
                // ends.
                Assert.Equal(true, TempNas.Field(form, "CopyPass"));
                Assert.False(PrintPage(form, graphics)); // the copy ends the job
                Assert.Equal(false, TempNas.Field(form, "CopyPass"));
                form.Enabled = true;
                form.Close();
            }
        }
    }
}
