using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Xunit;

namespace DNV_C205_VIV.Tests
{
    /// <summary>
    /// The jobs behind the licence check: the form is made without Load (which ends at the
    /// refusal), given what Load sets up after the check, and its handlers are called.
    /// </summary>
    public class frmMainTests
    {
        private const BindingFlags Any = BindingFlags.Instance | BindingFlags.Static | BindingFlags.NonPublic | BindingFlags.Public;

        private static object Call(object target, string name, params object[] args)
        {
            try
            {
                return target.GetType().GetMethod(name, Any).Invoke(target, args);
            }
            catch (TargetInvocationException ex)
            {
                ExceptionDispatchInfo.Capture(ex.InnerException).Throw();
                throw;
            }
        }

        private static object Field(object target, string name)
        {
            return target.GetType().GetField(name, Any).GetValue(target);
        }

        /// <summary>What Load does after the check: the grid, the member collection, the default values (Reset).</summary>
        private static frmMain NewForm()
        {
            var f = new frmMain();
            Call(f, "SetUp_dgvInput");
            f.GetType().GetField("mcolMembers", Any).SetValue(f, new Collection());
            Call(f, "cmdReset_Click", f, EventArgs.Empty);
            return f;
        }

        /// <summary>Types a member into the next grid row and ends the edit, as a user would.</summary>
        private static int EnterRow(frmMain f, params string[] cells)
        {
            int r = f.dgvInput.Rows.Add(cells);
            Call(f, "dgvInput_CellEndEdit", f.dgvInput, new DataGridViewCellEventArgs(6, r));
            return r;
        }

        private static string Cell(frmMain f, int r, int c)
        {
            return Convert.ToString(f.dgvInput.Rows[r].Cells[c].Value);
        }

        private static double Num(frmMain f, int r, int c)
        {
            return double.Parse(Cell(f, r, c), NumberStyles.Any, CultureInfo.CurrentCulture);
        }

        [Fact]
        public void RowCheck_CHS273x10_10m_PinnedPinned_MatchesHandValues_FixedFixedByKRatio()
        {
            var f = NewForm();   // U 40 m/s, St 0.2, ρair 1.25, ρsteel 7850, ν 1.45E-05, ξ 0.15 %
            int r = EnterRow(f, "CHS 273x10 pinned", "10000", "273", "10", "0", "0", "9.9");
            int r2 = EnterRow(f, "CHS 273x10 fixed", "10000", "273", "10", "0", "0", "22.4");

            // By hand: m = 7850.π/4.(0.273² - 0.253²) = 64.86 kg/m; I = π/64.(0.273⁴ - 0.253⁴) = 7.154E-05 m4
            // f1 = 9.9/(2π).√(2.1E11 x 7.154E-05/(64.86 x 10⁴)) = 7.583 Hz; U* = 7.583 x 0.273/0.2 = 10.35 m/s
            // U/U* = 40/10.35 = 3.864; Re* = 10.35 x 0.273/1.45E-05 = 1.949E05
            // Ks = 4π x 64.86 x 0.0015/(1.25 x 0.273²) = 13.12 < 16: fails 9.5.4.8 with U > U*
            Assert.Equal(64.86, Num(f, r, 7), 1);
            Assert.Equal(7.58, Num(f, r, 8), 1);
            Assert.Equal(10.35, Num(f, r, 9), 0.06);
            Assert.Equal(3.864, Num(f, r, 10), 2);
            Assert.Equal(194900, Num(f, r, 11), 100.0);
            Assert.Equal(13.12, Num(f, r, 12), 2);
            Assert.Equal("FAIL", Cell(f, r, 13));
            Assert.Equal(Color.Yellow, f.dgvInput.Rows[r].Cells[10].Style.BackColor);
            Assert.Equal(Color.Red, f.dgvInput.Rows[r].Cells[13].Style.BackColor);

            // Fixed-fixed: f1 x 22.4/9.9 = 17.16 Hz, U* = 23.42 m/s
            Assert.Equal(17.2, Num(f, r2, 8), 1);
            Assert.Equal(23.4, Num(f, r2, 9), 1);
        }

        [Fact]
        public void Check9548_OK_and_FailButBelowUstar()
        {
            var f = NewForm();
            // 4 m, 273x10: f1 = 7.583 x (10/4)² = 47.4 Hz, U* = 64.7 m/s > U; Ks = 13.12 < 16
            int r1 = EnterRow(f, "short 273x10", "4000", "273", "10", "0", "0", "9.9");
            // 4 m, 273x12.5: m = 80.30 kg/m, Ks = 4π x 80.30 x 0.0015/(1.25 x 0.273²) = 16.25 >= 16
            int r2 = EnterRow(f, "short 273x12.5", "4000", "273", "12.5", "0", "0", "9.9");
            // 10 m, 273x10 with 20 mm coating at 2400 kg/m3: D = 0.313 m, m = 109.04 kg/m, f1 = 5.85 Hz,
            // U* = 5.85 x 0.313/0.2 = 9.15 m/s, Ks = 4π x 109.04 x 0.0015/(1.25 x 0.313²) = 16.78 >= 16
            int r3 = EnterRow(f, "coated", "10000", "273", "10", "20", "2400", "9.9");

            Assert.Equal("F, but U<U*", Cell(f, r1, 13));
            Assert.Equal(Color.Yellow, f.dgvInput.Rows[r1].Cells[13].Style.BackColor);
            Assert.Equal(Color.LightGreen, f.dgvInput.Rows[r1].Cells[10].Style.BackColor);
            Assert.Equal("OK", Cell(f, r2, 13));
            Assert.Equal(16.25, Num(f, r2, 12), 2);
            Assert.Equal(109.0, Num(f, r3, 7), 1);
            Assert.Equal(9.15, Num(f, r3, 9), 0.06);
            Assert.Equal(16.78, Num(f, r3, 12), 2);
            Assert.Equal("OK", Cell(f, r3, 13));
            Assert.Equal(Color.LightGreen, f.dgvInput.Rows[r3].Cells[13].Style.BackColor);
        }

        [Fact]
        public void EmptyCell_GivesTheRowsDashes()
        {
            var f = NewForm();
            int r = EnterRow(f, "no K", "10000", "273", "10", "0", "0", null);
            for (int c = 7; c <= 13; c++)
                Assert.Equal("-", Cell(f, r, c));
        }

        [Fact]
        public void GlobalInput_RecomputesEveryMember()
        {
            var f = NewForm();
            EnterRow(f, "a", "10000", "273", "10", "0", "0", "9.9");
            EnterRow(f, "b", "10000", "273", "10", "0", "0", "22.4");

            f.txtWindV.Text = "20";   // the typed members stay and follow the new speed

            Assert.Equal("a", Cell(f, 0, 0));
            Assert.Equal(1.932, Num(f, 0, 10), 2);   // 20/10.35
            Assert.Equal(0.854, Num(f, 1, 10), 2);   // 20/23.42
            Assert.Equal("F, but U<U*", Cell(f, 1, 13));

            Call(f, "cmdClearGrid_Click", f, EventArgs.Empty);
            f.txtWindV.Text = "30";   // cleared rows stay cleared
            Assert.Equal(1, f.dgvInput.RowCount);
        }

        [Fact]
        public void OpenFile_ShowsTheFilesGlobalsAndUsesThem()
        {
            string file = Path.Combine(Path.GetTempPath(), "viv_globals_" + Guid.NewGuid().ToString("N") + ".txt");
            File.WriteAllText(file, "* U St rho_a nu rho_s xi\r\n30 0.2 1.25 1.45E-05 7800 0.002\r\nCHS 273x10\r\n10000 273 10 0 0 9.9\r\n");
            try
            {
                var f = NewForm();
                Call(f, "ReadFile", file);
                Assert.Equal("30", f.txtWindV.Text);
                Assert.Equal("7800", f.txtDenSteel.Text);
                Assert.Equal("0.2", f.txtDampingRatio.Text);   // the box takes a percentage
                Assert.Equal("CHS 273x10", Cell(f, 0, 0));
                // By hand: m = 7800 x 8.262E-03 = 64.45 kg/m; f1 = 9.9/(2π).√(2.1E11 x 7.154E-05/(64.45 x 10⁴)) = 7.608 Hz
                // U* = 7.608 x 0.273/0.2 = 10.38 m/s; U/U* = 30/10.38 = 2.889
                // Ks = 4π x 64.45 x 0.002/(1.25 x 0.273²) = 17.39 >= 16: OK
                Assert.Equal(64.45, Num(f, 0, 7), 1);
                Assert.Equal(2.889, Num(f, 0, 10), 2);
                Assert.Equal(17.39, Num(f, 0, 12), 2);
                Assert.Equal("OK", Cell(f, 0, 13));
            }
            finally
            {
                File.Delete(file);
            }
        }

        [Fact]
        public void PastedRow_IsChecked()
        {
            var f = NewForm();
            int r = f.dgvInput.Rows.Add();
            Clipboard.SetText("CHS 273x10\t10000\t273\t10\t0\t0\t9.9");
            f.dgvInput[0, r].Selected = true;
            Call(f, "dgvContextPaste_Click", f, EventArgs.Empty);
            Assert.Equal(10.35, Num(f, r, 9), 0.06);   // U* as in the row check above
        }

        [Fact]
        public void SaveAndReopen_GivesTheSameRows()
        {
            var f = NewForm();
            f.txtDampingRatio.Text = "0.2";
            EnterRow(f, "Brace 41", "5000", "200", "10", "0", "0", "10");
            EnterRow(f, "Brace 51", "8000", "300", "20", "20", "2400", "18");
            string file = Path.Combine(Path.GetTempPath(), "viv_roundtrip_" + Guid.NewGuid().ToString("N") + ".txt");
            try
            {
                Call(f, "SaveFile", file);
                var g = NewForm();
                Call(g, "ReadFile", file);

                Assert.Equal(3, g.dgvInput.RowCount);   // two members and the new-row line
                for (int r = 0; r <= 1; r++)
                    for (int c = 0; c <= 13; c++)
                        Assert.Equal(Cell(f, r, c), Cell(g, r, c));
                Assert.Equal(0.002, (double)Field(g, "mDampingRatio"), 10);
            }
            finally
            {
                File.Delete(file);
            }
        }

        [Fact]
        public void PrintPage_PagesTheMemberTable()
        {
            var f = NewForm();
            for (int i = 1; i <= 60; i++)
                f.dgvInput.Rows.Add("Brace " + i, "10000", "273", "10", "0", "0", "9.9");
            Call(f, "ReadInputGrid");
            AnswerCalcSheetData();

            using (var bmp = new Bitmap(827, 1169))
            {
                var e = BitmapPage(bmp);
                Call(f, "Print_Output", null, e);
                Assert.True(e.HasMorePages);
                int next = Convert.ToInt32(Field(f, "mPrintStartMember"));
                Assert.InRange(next, 20, 60);
                Assert.NotEqual(bmp.GetPixel(40, 15).ToArgb(), Color.Transparent.ToArgb());   // header frame

                var e2 = BitmapPage(bmp);
                Call(f, "Print_Output", null, e2);
                Assert.False(e2.HasMorePages);
                Assert.Equal((short)0, Field(f, "mPageMarker"));
            }
        }

        /// <summary>Answers the calc-sheet dialog once, as pressing its Print button would.</summary>
        private static void AnswerCalcSheetData()
        {
            Type general1 = typeof(General1);
            Type t = general1.Assembly.GetType("frmCalcSheetData");
            var d = (Form)Activator.CreateInstance(t);
            d.Show();
            Call(d, "cmd_print_Click", d, EventArgs.Empty);
            general1.GetField("mCalcSheetData", BindingFlags.Static | BindingFlags.NonPublic).SetValue(null, d);
        }

        private static PrintPageEventArgs BitmapPage(Bitmap bmp)
        {
            return new PrintPageEventArgs(Graphics.FromImage(bmp), new Rectangle(40, 15, 780, 1100), new Rectangle(0, 0, 827, 1169), new PageSettings());
        }
    }
}
