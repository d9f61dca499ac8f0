/*
 * Checks the daily usage-record print window, which holds every used IOL but shows one day's rows
 * at a time. The latest day shows first, the next and previous buttons step by day, up to seven
 * day labels are filled, eight rows print per page, and a page count shows only when a day needs
 * more than one page. The print tests call PrintDocument1_PrintPage directly on a bitmap's
 * graphics and read the private paging fields intStart, intEnd and intPageCnt1 to follow the job.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace IOL_Kanri.Tests
{
    [Collection("Forms")]
    public class Form6Tests
    {
        // Three days of use: nine IOLs on 12/14 (two pages), three on 12/10 and two on 12/07.
        private static readonly string[] Register = new[] { ("2026/12/14", 9), ("2026/12/10", 3), ("2026/12/07", 2) }
            .SelectMany(d => Enumerable.Range(0, d.Item2).Select(k => d.Item1))
            .Select((day, i) => string.Format("{0},HOYA,XY1,S{0},+21.0,{1},患者{0},R,{2},2026/10/01,,2029/12/31", i + 1, i == 0 ? 1234 : 2000 + i, day))
            .ToArray();

        /// <summary>
        /// Starts the main window before the record window, which reads it through
        /// My.MyProject.Forms.Form1.
        /// </summary>
        private static Form6 Open(TempNas nas)
        {
            nas.StartForm1();
            var form = new Form6();
            form.Show();
            return form;
        }

        /// <summary>
        /// Indices of the rows left visible, which is how the window shows the chosen day.
        /// </summary>
        private static int[] VisibleRows(Form6 form)
        {
            return form.DataGridView1.Rows.Cast<DataGridViewRow>().Where(r => r.Visible).Select(r => r.Index).ToArray();
        }

        [Fact]
        public void Load_ShowsTheLatestDay_WithItsDayLabelsAndPages()
        {
            using (var nas = new TempNas(Register))
            {
                Form6 form = Open(nas);
                // All fourteen rows load; only the latest day's nine are visible.
                Assert.Equal(14, form.DataGridView1.RowCount);
                Assert.Equal(Enumerable.Range(0, 9), VisibleRows(form));
                Assert.Equal("IOL使用記録(2026/12/14)", form.Label1.Text);
                Assert.Equal(new[] { "2026/12/14", "2026/12/10", "2026/12/07", "", "", "", "" },
                    new[] { form.Label5, form.Label6, form.Label7, form.Label8, form.Label9, form.Label10, form.Label11 }.Select(l => l.Text));
                // Order numbers restart each day.
                Assert.Equal(new object[] { 1, 9, 1, 3, 1, 2 }, new[] { 0, 8, 9, 11, 12, 13 }.Select(i => form.DataGridView1[0, i].Value));
                // Nine rows at eight a page give two pages.
                Assert.Equal("1 / 2", form.Label12.Text);
                Assert.True(form.Button3.Enabled);
                Assert.False(form.Button2.Enabled);

                // 文字表示 is on after the load: the ID shows as text; off, it is a CODE39 barcode.
                DataGridViewRow row = form.DataGridView1.Rows.Cast<DataGridViewRow>().Single(r => ((string)r.Cells[4].Value).Contains("1234"));
                Assert.Equal("00001234", row.Cells[4].Value);
                Assert.Equal("R", row.Cells[5].Value);
                form.CheckBox1.Checked = false;
                Assert.Equal("*00001234*", row.Cells[4].Value);
                Assert.Equal("*R*", row.Cells[5].Value);
                form.Close();
            }
        }

        [Fact]
        public void Load_WithNoIolUsed_LeavesPrintingOff()
        {
            // Only a stock line, so no row loads and nothing can print.
            using (var nas = new TempNas(new[] { "1,HOYA,XY1,S1,+21.0,,,,,2026/10/01,在庫,2029/12/31" }))
            {
                Form6 form = Open(nas);
                Assert.Equal(0, form.DataGridView1.RowCount);
                // A printer chosen: Windows raises TextChanged, Mono's DropDownList does not.
                TempNas.Call(form, "ComboBox6_TextChanged", form.ComboBox6, EventArgs.Empty);
                // Even with a printer chosen, the print button stays off without rows.
                Assert.False(form.Button1.Enabled);
                form.Close();
            }
        }

        [Fact]
        public void NextAndPrevious_MoveADayAtATime()
        {
            using (var nas = new TempNas(Register))
            {
                Form6 form = Open(nas);
                TempNas.Call(form, "Button3_Click", null, EventArgs.Empty);
                // The next day's three rows, indices 9 to 11; a day of three fits one page, so the
                // page count is hidden.
                Assert.Equal(new[] { 9, 10, 11 }, VisibleRows(form));
                Assert.Equal("IOL使用記録(2026/12/10)", form.Label1.Text);
                Assert.True(form.Button2.Enabled);
                Assert.True(form.Button3.Enabled);
                Assert.False(form.Label12.Visible);

                TempNas.Call(form, "Button3_Click", null, EventArgs.Empty);
                // The oldest day has no day after it, so next is disabled.
                Assert.Equal(new[] { 12, 13 }, VisibleRows(form));
                Assert.False(form.Button3.Enabled);

                TempNas.Call(form, "Button2_Click", null, EventArgs.Empty);
                // Two steps back return to the latest day, where previous is disabled and the page
                // count shows again.
                TempNas.Call(form, "Button2_Click", null, EventArgs.Empty);
                Assert.Equal(Enumerable.Range(0, 9), VisibleRows(form));
                Assert.Equal("IOL使用記録(2026/12/14)", form.Label1.Text);
                Assert.False(form.Button2.Enabled);
                Assert.True(form.Label12.Visible);
                Assert.Equal("1 / 2", form.Label12.Text);
                form.Close();
            }
        }

        [Fact]
        public void PrintPage_PrintsEightRowsAPage_ThenResets()
        {
            using (var nas = new TempNas(Register))
            using (var bitmap = new Bitmap(1169, 827))
            using (Graphics graphics = Graphics.FromImage(bitmap))
            {
                Form6 form = Open(nas);
                var bounds = new Rectangle(0, 0, 1169, 827);
                var page1 = new PrintPageEventArgs(graphics, bounds, bounds, new PageSettings());
                TempNas.Call(form, "PrintDocument1_PrintPage", form.PrintDocument1, page1);
                // Nine rows need a second page.
                Assert.True(page1.HasMorePages);
                Assert.Equal(0, TempNas.Field(form, "intStart"));
                Assert.Equal(8, TempNas.Field(form, "intEnd")); // rows 0 to 7 printed, the next scan starts at 8
                // The page counter reads 2 after the first page.
                Assert.Equal(2, TempNas.Field(form, "intPageCnt1"));

                var page2 = new PrintPageEventArgs(graphics, bounds, bounds, new PageSettings());
                TempNas.Call(form, "PrintDocument1_PrintPage", form.PrintDocument1, page2);
                Assert.False(page2.HasMorePages);
                // After the last page the counter returns to 1 and both row markers reset to 0, so
                // another job starts from the first row.
                Assert.Equal(1, TempNas.Field(form, "intPageCnt1"));
                Assert.Equal(0, TempNas.Field(form, "intStart"));
                Assert.Equal(0, TempNas.Field(form, "intEnd"));
                form.Close();
            }
        }

        [Fact]
        public void PrintPage_DrawsTheSingleIolOfALaterDay()
        {
            // Two days of one IOL each. Moving to the second day leaves only row 1 visible, so
            // printing must draw a row other than row 0.
            string[] register = { "1,HOYA,XY1,S1,+21.0,1001,患者1,R,2026/12/14,2026/10/01,,2029/12/31", "2,HOYA,XY1,S2,+21.0,1002,患者2,L,2026/12/10,2026/10/01,,2029/12/31" };
            using (var nas = new TempNas(register))
            using (var bitmap = new Bitmap(1169, 827))
            using (Graphics graphics = Graphics.FromImage(bitmap))
            {
                Form6 form = Open(nas);
                TempNas.Call(form, "Button3_Click", null, EventArgs.Empty);
                Assert.Equal(new[] { 1 }, VisibleRows(form));
                graphics.Clear(Color.White);
                var bounds = new Rectangle(0, 0, 1169, 827);
                TempNas.Call(form, "PrintDocument1_PrintPage", form.PrintDocument1, new PrintPageEventArgs(graphics, bounds, bounds, new PageSettings()));
                // A drawn row closes its band with the frame's bottom at y 180; with no row the frame ends at 95.
                Assert.NotEqual(Color.White.ToArgb(), bitmap.GetPixel(500, 180).ToArgb());
                form.Close();
            }
        }
    }
}
