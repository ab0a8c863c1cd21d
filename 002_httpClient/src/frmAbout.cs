using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace httpClient
{
    /// <summary>
    /// Modeless About box of the remote-config window: program name and library version.
    /// </summary>
    public class frmAbout : Form
    {
        private Label lblProgram;

        private Label lblVersion;

        private Button btnOK;

        public frmAbout(string programName)
        {
            InitializeComponent();
            Text = "About " + programName;
            lblProgram.Text = programName;
            lblVersion.Text = "Version " + Assembly.GetExecutingAssembly().GetName().Version;
        }

        private void InitializeComponent()
        {
            lblProgram = new Label();
            lblVersion = new Label();
            btnOK = new Button();
            SuspendLayout();
            lblProgram.AutoSize = true;
            lblProgram.Font = new Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold);
            lblProgram.Location = new Point(12, 15);
            lblProgram.Name = "lblProgram";
            lblVersion.AutoSize = true;
            lblVersion.Location = new Point(12, 40);
            lblVersion.Name = "lblVersion";
            btnOK.Location = new Point(157, 70);
            btnOK.Name = "btnOK";
            btnOK.Size = new Size(75, 23);
            btnOK.Text = "OK";
            btnOK.Click += new EventHandler(btnOK_Click);
            AcceptButton = btnOK;
            ClientSize = new Size(244, 105);
            Controls.Add(lblProgram);
            Controls.Add(lblVersion);
            Controls.Add(btnOK);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmAbout";
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterScreen;
            ResumeLayout(false);
            PerformLayout();
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
