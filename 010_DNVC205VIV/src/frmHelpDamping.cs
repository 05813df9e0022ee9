using System;
using System.Drawing;
using System.Windows.Forms;

namespace DNV_C205_VIV
{
    /// <summary>Help on choosing the damping ratio (the "?" button beside it on the main form).</summary>
    public class frmHelpDamping : Form
    {
        private TextBox txtHelp;
        private Button cmdClose;

        public frmHelpDamping()
        {
            InitializeComponent();

            string txt = "Damping ratio" + "\r\n\r\n";
            txt += "The damping ratio " + "ξ" + " is the structural damping as a percentage of critical damping. ";
            txt += "It enters the stability parameter Ks = 2.m.(2." + "π" + "." + "ξ" + ")/(" + "ρ" + ".D^2), which 9.5.4.8 checks. ";
            txt += "A lower damping gives a lower Ks, so when in doubt the lower value is the conservative choice." + "\r\n\r\n";
            txt += "Typical values for members vibrating in air:" + "\r\n";
            txt += "  Welded steel tubular members               0.10 - 0.15 %" + "\r\n";
            txt += "  Members with bolted or riveted connections   0.3 - 0.5 %" + "\r\n";
            txt += "\r\n";
            txt += "The default, 0.15 %, is that of a welded steel member. Aerodynamic damping is not included; in air it is small for steel members. ";
            txt += "Do not count on damping from a coating unless it has been measured: the coating is included in the mass per metre, which already raises Ks." + "\r\n\r\n";
            txt += "The value is entered in % and used as a fraction (0.15 % = 0.0015); in a member file it is written as the fraction.";
            txtHelp.Text = txt;
            txtHelp.Select(0, 0);
        }

        private void InitializeComponent()
        {
            txtHelp = new TextBox();
            cmdClose = new Button();
            SuspendLayout();

            txtHelp.Multiline = true;
            txtHelp.ReadOnly = true;
            txtHelp.ScrollBars = ScrollBars.Vertical;
            txtHelp.BackColor = SystemColors.Window;
            txtHelp.Font = new Font("Arial", 9.75F, FontStyle.Regular);
            txtHelp.Location = new Point(12, 12);
            txtHelp.Size = new Size(520, 290);
            txtHelp.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            txtHelp.Name = "txtHelp";

            cmdClose.Location = new Point(457, 312);
            cmdClose.Size = new Size(75, 25);
            cmdClose.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            cmdClose.Name = "cmdClose";
            cmdClose.Text = "Close";
            cmdClose.Click += cmdClose_Click;

            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(544, 349);
            Controls.Add(txtHelp);
            Controls.Add(cmdClose);
            CancelButton = cmdClose;
            MinimizeBox = false;
            MaximizeBox = false;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmHelpDamping";
            Text = "Damping ratio";
            ResumeLayout(false);
            PerformLayout();
        }

        private void cmdClose_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
