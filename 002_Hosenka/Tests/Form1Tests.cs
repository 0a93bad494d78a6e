using System;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Hosenka.Tests
{
    /// <summary>
    /// xUnit tests that drive Form1 through its controls and, where needed, through its nonpublic
    /// members by reflection; the assembly attribute above turns off parallel runs.
    /// </summary>
    public class Form1Tests
    {
        /// <summary>
        /// Shows the form and pumps pending window messages once, so the controls are created
        /// before a test reads or changes them.
        /// </summary>
        static Form1 Open()
        {
            var form = new Form1();
            form.Show();
            Application.DoEvents();
            return form;
        }

        // Runs act and returns the text of the message box it opens, after closing it (null if none).
        static string MessageOf(Action act)
        {
            string text = null;
            // A Windows Forms timer ticks on this thread's message loop, which the modal dialog
            // keeps pumping while act is blocked inside it, so the check below can run while act
            // has not yet returned.
            var timer = new Timer { Interval = 20 };
            timer.Tick += (s, e) =>
            {
                // Finds the dialog by its runtime type name and reads its nonpublic instance field
                // msgbox_text; the timer is stopped first so a later tick cannot close some other
                // form.
                foreach (Form f in Application.OpenForms)
                    if (f.GetType().Name == "MessageBoxForm")
                    {
                        timer.Stop();
                        text = (string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);
                        f.Close();
                        return;
                    }
            };
            timer.Start();
            // If act opens no dialog it returns at once, text stays null, and the timer is
            // disposed so it cannot fire during a later test.
            act();
            timer.Dispose();
            return text;
        }

        /// <summary>
        /// Invokes the private Timer1_Tick handler directly with a null sender, so a test can draw
        /// hundreds of numbers without waiting for timer intervals.
        /// </summary>
        static void Tick(Form1 form) =>
            typeof(Form1).GetMethod("Timer1_Tick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { null, EventArgs.Empty });

        /// <summary>
        /// Joins the five label texts as digits and parses the result, e.g. "0","0","5","0","0"
        /// gives "00500", which is 500.
        /// </summary>
        static int Shown(Form1 form) =>
            int.Parse(form.Label1.Text + form.Label2.Text + form.Label3.Text + form.Label4.Text + form.Label5.Text);

        [Fact]
        public void WindowOpensWithItsParts()
        {
            using (var form = Open())
            {
                Assert.Equal("宝選家", form.Text);
                Assert.NotNull(form.Icon);
                Assert.All(new[] { form.Label1, form.Label2, form.Label3, form.Label4, form.Label5 }, l => Assert.True(l.Visible));
                Assert.Equal("最小番号", form.GroupBox1.Text);
                Assert.True(form.RadioButton1.Checked);
                Assert.Equal("最大番号", form.GroupBox2.Text);
                Assert.Equal("開始", form.Button1.Text);
            }
        }

        [Fact]
        public void StartChoiceSetsTheMinimum()
        {
            using (var form = Open())
            {
                form.RadioButton2.Checked = true;
                Assert.Equal(1m, form.NumericUpDown1.Minimum);
                form.RadioButton1.Checked = true;
                Assert.Equal(0m, form.NumericUpDown1.Minimum);
            }
        }

        [Fact]
        public void TypedTextIsCutToAnInteger()
        {
            using (var form = Open())
            {
                // The expected text shows the fraction is cut off, not rounded: 12.7 becomes 12.
                form.NumericUpDown1.Text = "12.7";
                Assert.Equal("12", form.NumericUpDown1.Text);
            }
        }

        [Fact]
        public void EmptyFieldIsRefused()
        {
            using (var form = Open())
            {
                form.NumericUpDown1.Text = "";
                Assert.Equal("設定が正しくありません。", MessageOf(form.Button1.PerformClick));
                Assert.Equal("開始", form.Button1.Text);
                Assert.False(form.Timer1.Enabled);
            }
        }

        [Fact]
        public void DrawingRunsAndStopsOnTheShownNumber()
        {
            using (var form = Open())
            {
                form.NumericUpDown1.Text = "500";
                Assert.Null(MessageOf(form.Button1.PerformClick));
                Assert.Equal("停止", form.Button1.Text);
                Assert.True(form.Timer1.Enabled);
                // Pumps messages for 300 ms so the running timer gets to update the labels before
                // the stop click.
                var until = DateTime.Now.AddMilliseconds(300);
                while (DateTime.Now < until) Application.DoEvents();
                int shown = Shown(form);
                Assert.InRange(shown, 0, 500);
                // The stop click must report exactly the number left on the labels.
                Assert.Equal("選ばれた番号は、" + shown + "です。", MessageOf(form.Button1.PerformClick));
                Assert.Equal("開始", form.Button1.Text);
                Assert.False(form.Timer1.Enabled);
            }
        }

        [Fact]
        public void DrawnNumbersStayInTheChosenRange()
        {
            using (var form = Open())
            {
                // With a maximum of 2 every drawn value is 0, 1 or 2, so it fits as an index into
                // seen.
                form.NumericUpDown1.Value = 2;
                foreach (var fromOne in new[] { false, true })
                {
                    form.RadioButton2.Checked = fromOne;
                    MessageOf(form.Button1.PerformClick);
                    // Starting turns the timer on; it is switched off here so only the manual
                    // ticks below change the labels.
                    form.Timer1.Enabled = false;
                    var seen = new bool[3];
                    for (int i = 0; i < 300; i++)
                    {
                        Tick(form);
                        seen[Shown(form)] = true;
                    }
                    // After 300 draws every allowed value should have appeared, and 0 only when
                    // the range starts at 0.
                    Assert.Equal(new[] { !fromOne, true, true }, seen);
                    // The second click stops drawing and closes its result dialog, so the next
                    // pass starts from the idle state.
                    MessageOf(form.Button1.PerformClick);
                }
            }
        }
    }
}
