/*
 * Runs a single-window random number picker that cycles random integers and stops on one when the
 * user clicks. Clicking the start button reads the maximum from the numeric box and enables a
 * timer. On each tick, the timer draws a value from 0 or from 1 up to that maximum, depending on
 * the radio button, and splits it into five digit labels. Clicking again stops the timer and
 * reports the last value drawn. The control properties attach the event handlers when
 * InitializeComponent assigns each control.
 */
namespace Hosenka
{
    using System;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Resources;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    public class Form1 : Form
    {
        // Methods
        public Form1()
        {
            // Num is set before InitializeComponent. A click on start overwrites it with the box's
            // value before the timer ever reads it.
            this.Num = 1000;
            this.InitializeComponent();
        }

        /// <summary>
        /// Windows Forms needs a single-threaded apartment on the UI thread.
        /// </summary>
        [STAThread]
        public static void Main()
        {
            Application.Run(new Form1());
        }

        private void RadioButton1_CheckedChanged(object sender, EventArgs e)
        {
            // The "from 0" choice allows a maximum of 0, giving the single result 0. The "from 1"
            // choice raises Minimum to 1, so the range 1..Num is never empty.
            if (!this.RadioButton1.Checked)
            {
                this.NumericUpDown1.Minimum = decimal.One;
            }
            else if (this.RadioButton1.Checked)
            {
                this.NumericUpDown1.Minimum = 0M;
            }
        }

        private void NumericUpDown1_TextChanged(object sender, EventArgs e)
        {
            try
            {
                // Conversion.Int drops the fractional part of the typed text, so 12.7 becomes 12.
                this.NumericUpDown1.Text = Conversions.ToString(Conversion.Int(this.NumericUpDown1.Text));
            }
            catch (Exception exception1)
            {
                // Text that cannot be converted is left as typed, and the error is discarded.
                ProjectData.SetProjectError(exception1);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// The button's caption is the only record of whether the picker is running. The start
        /// caption means idle, and any other caption means running.
        /// </summary>
        private void Button1_Click(object sender, EventArgs e)
        {
            if (Operators.CompareString(this.Button1.Text, "開始", false) == 0)
            {
                // Reseeds Rnd from the system timer so each run gives a different sequence.
                VBMath.Randomize();
                // In VB string comparison, null counts as an empty string, so an empty box shows
                // the warning and the timer does not start.
                if (Operators.CompareString(this.NumericUpDown1.Text, null, false) == 0)
                {
                    Interaction.MsgBox("設定が正しくありません。", MsgBoxStyle.Exclamation, null);
                }
                else
                {
                    // Conversion.Int returns a double here, which is boxed into the object field
                    // Num.
                    this.Num = Conversion.Int(this.NumericUpDown1.Text);
                    this.Timer1.Enabled = true;
                    this.Button1.Text = "停止";
                }
            }
            else
            {
                // StopNum still holds the value from the last tick, which matches the digits on
                // screen.
                this.Timer1.Enabled = false;
                this.Button1.Text = "開始";
                Interaction.MsgBox("選ばれた番号は、" + Conversions.ToString(this.StopNum) + "です。", MsgBoxStyle.Information, null);
            }
        }

        /// <summary>
        /// Runs every 60 ms while enabled. Rnd returns a value in [0, 1).
        /// </summary>
        private void Timer1_Tick(object sender, EventArgs e)
        {
            if (this.RadioButton1.Checked)
            {
                // Range 0..Num. With Num = 10 and Rnd = 0.95, 0.95 × 11 = 10.45, which Int turns
                // into 10.
                this.StopNum = Conversions.ToInteger(Conversion.Int(Operators.MultiplyObject(VBMath.Rnd(), Operators.AddObject(this.Num, 1))));
            }
            else
            {
                // Range 1..Num. With Num = 10, Rnd = 0.95 gives Int(9.5) + 1 = 10, and Rnd = 0
                // gives 1.
                this.StopNum = Conversions.ToInteger(Operators.AddObject(Conversion.Int(Operators.MultiplyObject(VBMath.Rnd(), this.Num)), 1));
            }
            // Each digit is found by subtracting the higher digits, which are read back from the
            // labels' text. The labels must therefore be filled in this order. For 4273, the
            // labels read 0, 4, 2, 7 and 3. Five labels cover the box's Maximum of 99999.
            this.Label1.Text = Conversions.ToString(Conversion.Int(this.StopNum / 10000.0));
            this.Label2.Text = Conversions.ToString(Conversion.Int((this.StopNum / 1000.0) - (Conversions.ToDouble(this.Label1.Text) * 10.0)));
            this.Label3.Text = Conversions.ToString(Conversion.Int(((this.StopNum / 100.0) - (Conversions.ToDouble(this.Label1.Text) * 100.0)) - (Conversions.ToDouble(this.Label2.Text) * 10.0)));
            this.Label4.Text = Conversions.ToString(Conversion.Int((((this.StopNum / 10.0) - (Conversions.ToDouble(this.Label1.Text) * 1000.0)) - (Conversions.ToDouble(this.Label2.Text) * 100.0)) - (Conversions.ToDouble(this.Label3.Text) * 10.0)));
            // The units digit needs no Int because StopNum is already whole. For 4273, the sum is
            // 4273 − 0 − 4000 − 200 − 70 = 3.
            this.Label5.Text = Conversions.ToString((((this.StopNum - (Conversions.ToDouble(this.Label1.Text) * 10000.0)) - (Conversions.ToDouble(this.Label2.Text) * 1000.0)) - (Conversions.ToDouble(this.Label3.Text) * 100.0)) - (Conversions.ToDouble(this.Label4.Text) * 10.0));
        }

        /// <summary>
        /// Builds five large digit labels, a group with the two minimum choices, a group holding
        /// the maximum box (capped at 99999), the start/stop button and a 60 ms timer. Layout is
        /// suspended until every control is placed.
        /// </summary>
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.components = new Container();
            ResourceManager resources = new ResourceManager(typeof(Form1));
            this.Timer1 = new Timer(this.components);
            this.Button1 = new Button();
            this.GroupBox1 = new GroupBox();
            this.RadioButton2 = new RadioButton();
            this.RadioButton1 = new RadioButton();
            this.GroupBox2 = new GroupBox();
            this.NumericUpDown1 = new NumericUpDown();
            this.Label1 = new Label();
            this.Label2 = new Label();
            this.Label3 = new Label();
            this.Label4 = new Label();
            this.Label5 = new Label();
            this.Label6 = new Label();
            this.GroupBox1.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.NumericUpDown1.BeginInit();
            base.SuspendLayout();
            this.Timer1.Interval = 60;
            this.Button1.FlatStyle = FlatStyle.System;
            this.Button1.Location = new Point(440, 0x88);
            this.Button1.Name = "Button1";
            this.Button1.TabIndex = 5;
            this.Button1.Text = "開始";
            this.GroupBox1.Controls.AddRange(new Control[] { this.RadioButton2, this.RadioButton1 });
            this.GroupBox1.FlatStyle = FlatStyle.System;
            this.GroupBox1.Location = new Point(0x10, 120);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new Size(0x48, 0x38);
            this.GroupBox1.TabIndex = 8;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "最小番号";
            this.RadioButton2.FlatStyle = FlatStyle.System;
            this.RadioButton2.Location = new Point(8, 0x20);
            this.RadioButton2.Name = "RadioButton2";
            this.RadioButton2.Size = new Size(0x30, 0x10);
            this.RadioButton2.TabIndex = 8;
            this.RadioButton2.Text = "1から";
            this.RadioButton1.Checked = true;
            this.RadioButton1.FlatStyle = FlatStyle.System;
            this.RadioButton1.Location = new Point(8, 12);
            this.RadioButton1.Name = "RadioButton1";
            this.RadioButton1.Size = new Size(0x30, 0x10);
            this.RadioButton1.TabIndex = 7;
            this.RadioButton1.TabStop = true;
            this.RadioButton1.Text = "0から";
            this.GroupBox2.Controls.AddRange(new Control[] { this.NumericUpDown1 });
            this.GroupBox2.FlatStyle = FlatStyle.System;
            this.GroupBox2.Location = new Point(0x60, 0x80);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new Size(0x88, 0x30);
            this.GroupBox2.TabIndex = 9;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "最大番号";
            this.NumericUpDown1.Location = new Point(8, 0x10);
            this.NumericUpDown1.Maximum = 99999M;
            this.NumericUpDown1.Name = "NumericUpDown1";
            this.NumericUpDown1.TabIndex = 0;
            this.Label1.BackColor = Color.White;
            this.Label1.BorderStyle = BorderStyle.Fixed3D;
            this.Label1.Font = new Font("MS UI Gothic", 72f, FontStyle.Regular, GraphicsUnit.Point, 0x80);
            this.Label1.ForeColor = Color.DarkBlue;
            this.Label1.Location = new Point(8, 8);
            this.Label1.Name = "Label1";
            this.Label1.Size = new Size(0x60, 0x68);
            this.Label1.TabIndex = 10;
            this.Label1.TextAlign = ContentAlignment.MiddleCenter;
            this.Label2.BackColor = Color.White;
            this.Label2.BorderStyle = BorderStyle.Fixed3D;
            this.Label2.Font = new Font("MS UI Gothic", 72f, FontStyle.Regular, GraphicsUnit.Point, 0x80);
            this.Label2.ForeColor = Color.DarkBlue;
            this.Label2.Location = new Point(0x70, 8);
            this.Label2.Name = "Label2";
            this.Label2.Size = new Size(0x60, 0x68);
            this.Label2.TabIndex = 11;
            this.Label2.TextAlign = ContentAlignment.MiddleCenter;
            this.Label3.BackColor = Color.White;
            this.Label3.BorderStyle = BorderStyle.Fixed3D;
            this.Label3.Font = new Font("MS UI Gothic", 72f, FontStyle.Regular, GraphicsUnit.Point, 0x80);
            this.Label3.ForeColor = Color.DarkBlue;
            this.Label3.Location = new Point(0xd8, 8);
            this.Label3.Name = "Label3";
            this.Label3.Size = new Size(0x60, 0x68);
            this.Label3.TabIndex = 12;
            this.Label3.TextAlign = ContentAlignment.MiddleCenter;
            this.Label4.BackColor = Color.White;
            this.Label4.BorderStyle = BorderStyle.Fixed3D;
            this.Label4.Font = new Font("MS UI Gothic", 72f, FontStyle.Regular, GraphicsUnit.Point, 0x80);
            this.Label4.ForeColor = Color.DarkBlue;
            this.Label4.Location = new Point(320, 8);
            this.Label4.Name = "Label4";
            this.Label4.Size = new Size(0x60, 0x68);
            this.Label4.TabIndex = 13;
            this.Label4.TextAlign = ContentAlignment.MiddleCenter;
            this.Label5.BackColor = Color.White;
            this.Label5.BorderStyle = BorderStyle.Fixed3D;
            this.Label5.Font = new Font("MS UI Gothic", 72f, FontStyle.Regular, GraphicsUnit.Point, 0x80);
            this.Label5.ForeColor = Color.DarkBlue;
            this.Label5.Location = new Point(0x1a8, 8);
            this.Label5.Name = "Label5";
            this.Label5.Size = new Size(0x60, 0x68);
            this.Label5.TabIndex = 14;
            this.Label5.TextAlign = ContentAlignment.MiddleCenter;
            this.Label6.Font = new Font("MS UI Gothic", 18f, FontStyle.Regular, GraphicsUnit.Point, 0x80);
            this.Label6.ForeColor = Color.ForestGreen;
            this.Label6.Location = new Point(240, 0x80);
            this.Label6.Name = "Label6";
            this.Label6.Size = new Size(0xb0, 0x30);
            this.Label6.TabIndex = 15;
            this.Label6.Text = "条件に合う任意の整数値を取得";
            base.AutoScaleBaseSize = new Size(5, 12);
            this.ClientSize = new Size(0x210, 182);
            base.Controls.AddRange(new Control[] { this.Label6, this.Label5, this.Label4, this.Label3, this.Label2, this.Label1, this.GroupBox2, this.GroupBox1, this.Button1 });
            this.Icon = (Icon) resources.GetObject("$this.Icon");
            base.Name = "Form1";
            this.Text = "宝選家";
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox2.ResumeLayout(false);
            this.NumericUpDown1.EndInit();
            base.ResumeLayout(false);
        }

        // Properties
        internal virtual Label Label6 {
        // Setters without handlers only store the control. Assigning a control is what triggers
        // the wiring in the properties that have handlers.
        get { return this._Label6; }
                                     [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._Label6 != null)
                {
                }
            this._Label6 = value;
            if (this._Label6 != null)
            { } } }

        internal virtual Label Label5 {
        get { return this._Label5; }
                                          [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._Label5 != null)
                {
                }
            this._Label5 = value;
            if (this._Label5 != null)
            { } } }

        internal virtual Label Label4 {
        get { return this._Label4; }
                                          [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._Label4 != null)
                {
                }
            this._Label4 = value;
            if (this._Label4 != null)
            { } } }

        /// <summary>
        /// Creating Timer1 with the components container lets Dispose release it through that
        /// container.
        /// </summary>
        internal virtual Timer Timer1 {
        get { return this._Timer1; }
                                        [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._Timer1 != null)
                {
                    // Unhooks the old timer before the new one is stored, so a replaced timer no
                    // longer drives Timer1_Tick.
                    this._Timer1.Tick -= new EventHandler(this.Timer1_Tick);
                }
            this._Timer1 = value;
            if (this._Timer1 != null)
            {
                this._Timer1.Tick += new EventHandler(this.Timer1_Tick);
            } } }

        internal virtual Button Button1 {
        get { return this._Button1; }
                                          [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._Button1 != null)
                {
                    this._Button1.Click -= new EventHandler(this.Button1_Click);
                }
            this._Button1 = value;
            if (this._Button1 != null)
            {
                this._Button1.Click += new EventHandler(this.Button1_Click);
            } } }

        internal virtual Label Label3 {
        get { return this._Label3; }
                                          [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._Label3 != null)
                {
                }
            this._Label3 = value;
            if (this._Label3 != null)
            { } } }

        internal virtual GroupBox GroupBox1 {
        get { return this._GroupBox1; }
                                              [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._GroupBox1 != null)
                {
                }
            this._GroupBox1 = value;
            if (this._GroupBox1 != null)
            { } } }

        internal virtual Label Label2 {
        get { return this._Label2; }
                                          [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._Label2 != null)
                {
                }
            this._Label2 = value;
            if (this._Label2 != null)
            { } } }

        internal virtual RadioButton RadioButton1 {
        get { return this._RadioButton1; }
                                                      [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._RadioButton1 != null)
                {
                    this._RadioButton1.CheckedChanged -= new EventHandler(this.RadioButton1_CheckedChanged);
                }
            this._RadioButton1 = value;
            if (this._RadioButton1 != null)
            {
                // Because InitializeComponent assigns this control before setting Checked to true,
                // that setting already runs the Minimum handler.
                this._RadioButton1.CheckedChanged += new EventHandler(this.RadioButton1_CheckedChanged);
            } } }

        internal virtual RadioButton RadioButton2 {
        get { return this._RadioButton2; }
                                                      [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._RadioButton2 != null)
                {
                }
            this._RadioButton2 = value;
            if (this._RadioButton2 != null)
            { } } }

        internal virtual GroupBox GroupBox2 {
        get { return this._GroupBox2; }
                                              [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._GroupBox2 != null)
                {
                }
            this._GroupBox2 = value;
            if (this._GroupBox2 != null)
            { } } }

        internal virtual Label Label1 {
        get { return this._Label1; }
                                          [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._Label1 != null)
                {
                }
            this._Label1 = value;
            if (this._Label1 != null)
            { } } }

        internal virtual NumericUpDown NumericUpDown1 {
        get { return this._NumericUpDown1; }
                                                          [MethodImpl(MethodImplOptions.Synchronized)]
        set { if (this._NumericUpDown1 != null)
                {
                    this._NumericUpDown1.TextChanged -= new EventHandler(this.NumericUpDown1_TextChanged);
                }
            this._NumericUpDown1 = value;
            if (this._NumericUpDown1 != null)
            {
                // The handler follows the control, so text edits on any assigned box are trimmed
                // to whole numbers.
                this._NumericUpDown1.TextChanged += new EventHandler(this.NumericUpDown1_TextChanged);
            } } }

        protected override void Dispose(bool disposing)
        {
            // The components container holds the timer. The visible controls are released by
            // base.Dispose through the form's Controls collection.
            if (disposing && !ReferenceEquals(this.components, null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        // Fields
        [AccessedThroughProperty("Label5")]
        private Label _Label5;
        [AccessedThroughProperty("Label4")]
        private Label _Label4;
        [AccessedThroughProperty("Label3")]
        private Label _Label3;
        [AccessedThroughProperty("Label2")]
        private Label _Label2;
        [AccessedThroughProperty("Label1")]
        private Label _Label1;
        [AccessedThroughProperty("NumericUpDown1")]
        private NumericUpDown _NumericUpDown1;
        [AccessedThroughProperty("GroupBox2")]
        private GroupBox _GroupBox2;
        [AccessedThroughProperty("RadioButton2")]
        private RadioButton _RadioButton2;
        [AccessedThroughProperty("RadioButton1")]
        private RadioButton _RadioButton1;
        [AccessedThroughProperty("GroupBox1")]
        private GroupBox _GroupBox1;
        [AccessedThroughProperty("Button1")]
        private Button _Button1;
        [AccessedThroughProperty("Timer1")]
        private Timer _Timer1;
        [AccessedThroughProperty("Label6")]
        private Label _Label6;
        private IContainer components;
        /// <summary>
        /// Holds the upper bound as an object, which is either the initial int or the double from
        /// Conversion.Int. This is why the tick uses the late-bound Operators arithmetic.
        /// </summary>
        private object Num;
        /// <summary>
        /// Holds the most recent draw. It is written on every tick and read when the picker stops.
        /// </summary>
        private int StopNum;
    }
}
