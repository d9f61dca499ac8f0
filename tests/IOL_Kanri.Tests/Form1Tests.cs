/*
 * Checks how the main window loads the register. Every line becomes a row, sorted by use date
 * (column 8) newest first, with ties broken by model descending. A second grid lists the IOLs used
 * on the seven latest days. Clicks on the column 8 and column 11 headers toggle the sort, and
 * other headers do nothing.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace IOL_Kanri.Tests
{
    [Collection("Forms")]
    public class Form1Tests
    {
        [Fact]
        public void Load_ReadsRegisterInUseDateOrder_AndListsSevenLatestDays()
        {
            // Nine days of use, two IOLs a day, and one lens still in stock, in no order.
            var lines = Enumerable.Range(1, 9).SelectMany(d => new[]
            {
                string.Format("{0},HOYA,XY1,S{0},+21.0,{1},患者{0},R,2026/11/{2:00},2026/10/01,,2029/12/31", d * 2, 1000 + d, d),
                string.Format("{0},AMO,ZCB00,S{0},+22.5,{1},患者{0},L,2026/11/{2:00},2026/10/01,,2029/12/31", d * 2 + 1, 2000 + d, d),
            }).Concat(new[] { "99,AMO,ZCB00,S99,+20.0,,,,,2026/11/20,在庫" }).Reverse().ToArray();
            // Nineteen lines: eighteen used IOLs plus the stock line, whose empty date sorts last
            // under the descending order.
            using (var nas = new TempNas(lines))
            {
                Form1 form = nas.StartForm1();
                // Column 8 holds the use date; the stock line's empty date is the smallest string,
                // so it lands at row 18.
                var dates = form.DataGridView1.Rows.Cast<DataGridViewRow>().Select(r => (string)r.Cells[8].Value).ToList();
                Assert.Equal(19, dates.Count);
                Assert.Equal("2026/11/09", dates[0]);
                Assert.Equal(dates.OrderByDescending(d => d, StringComparer.Ordinal).ToList(), dates);
                Assert.Equal("", form.DataGridView1[11, 18].Value); // a short line's missing fields stay ""
                Assert.Equal("ZCB00", form.DataGridView1[2, 0].Value); // the model breaks the tie, descending

                // Nine days are in use but only the latest seven are kept, at two IOLs each:
                // fourteen rows.
                var used = form.DataGridView3.Rows.Cast<DataGridViewRow>().ToList();
                Assert.Equal(14, used.Count);
                Assert.Equal(new[] { "2026/11/09", "2026/11/08", "2026/11/07", "2026/11/06", "2026/11/05", "2026/11/04", "2026/11/03" },
                    used.Select(r => (string)r.Cells[6].Value).Distinct().ToArray());
                // The first row is the ZCB00 lens of the latest day, showing register fields 0, 5,
                // 6, 7, 3, 4 and 8, in that order.
                Assert.Equal(new object[] { "19", "2009", "患者19", "L", "S19", "+22.5", "2026/11/09" },
                    used[0].Cells.Cast<DataGridViewCell>().Select(c => c.Value).ToArray());
            }
        }

        [Fact]
        public void HeaderClicks_SortByUseDateOrColumn11_EachWayInTurn()
        {
            // Use dates order the IDs 3,1,2 newest first; column 11 orders them 2,1,3 largest
            // first.
            var lines = new[]
            {
                "1,HOYA,XY1,S1,+21.0,1001,患者1,R,2026/11/02,2026/10/01,,2030/01/01",
                "2,HOYA,XY1,S2,+21.0,1002,患者2,R,2026/11/01,2026/10/01,,2031/01/01",
                "3,HOYA,XY1,S3,+21.0,1003,患者3,R,2026/11/03,2026/10/01,,2029/01/01",
            };
            using (var nas = new TempNas(lines))
            {
                Form1 form = nas.StartForm1();
                // Sends a left click on the header of the given column and returns the IDs, in row
                // order, as one string.
                Func<int, string> click = column =>
                {
                    var e = new DataGridViewCellMouseEventArgs(column, -1, 0, 0, new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0));
                    TempNas.Call(form, "DataGridView1_ColumnHeaderMouseClick", form.DataGridView1, e);
                    return string.Concat(form.DataGridView1.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[0].Value));
                };
                Assert.Equal("213", click(8)); // the load sorted descending, so the first click ascends
                Assert.Equal(SortOrder.Ascending, form.DataGridView1.Columns[8].HeaderCell.SortGlyphDirection);
                Assert.Equal("312", click(8));
                Assert.Equal("312", click(3)); // other headers do not sort
                Assert.Equal("312", click(11));
                // Sorting by another column clears the old glyph, and each column starts ascending
                // on its first click.
                Assert.Equal(SortOrder.None, form.DataGridView1.Columns[8].HeaderCell.SortGlyphDirection);
                Assert.Equal(SortOrder.Ascending, form.DataGridView1.Columns[11].HeaderCell.SortGlyphDirection);
                Assert.Equal("213", click(11));
            }
        }
    }
}
