using System;
using System.Drawing;
using System.Windows.Forms;

namespace httpClient
{
    /// <summary>
    /// Picks the configuration file and the firmware file to send to one device. Either may stay
    /// empty. The names are kept when OK is pressed, so they can be read after Close.
    /// </summary>
    public class frmSelectFile : Form
    {
        private Label lblDevice;

        private Label label1;

        private Label label2;

        private TextBox txtConfig;

        private TextBox txtFirmware;

        private Button btnConfig;

        private Button btnFirmware;

        private Button btnOK;

        private Button btnCancel;

        private string mCfgName = string.Empty;

        private string mFirmwareName = string.Empty;

        public string ConfigName
        {
            get
            {
                return mCfgName;
            }
        }

        public string FirmwareName
        {
            get
            {
                return mFirmwareName;
            }
        }

        public frmSelectFile(string deviceModel, string serial)
        {
            InitializeComponent();
            lblDevice.Text = "Model: " + deviceModel + "    Serial Number: " + serial;
        }

        private void InitializeComponent()
        {
            lblDevice = new Label();
            label1 = new Label();
            label2 = new Label();
            txtConfig = new TextBox();
            txtFirmware = new TextBox();
            btnConfig = new Button();
            btnFirmware = new Button();
            btnOK = new Button();
            btnCancel = new Button();
            SuspendLayout();
            // 
            // lblDevice
            // 
            lblDevice.AutoSize = true;
            lblDevice.Location = new Point(12, 12);
            lblDevice.Name = "lblDevice";
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new Point(12, 42);
            label1.Name = "label1";
            label1.Text = "Config file";
            // 
            // txtConfig
            // 
            txtConfig.Location = new Point(90, 39);
            txtConfig.Name = "txtConfig";
            txtConfig.Size = new Size(250, 20);
            txtConfig.TabIndex = 0;
            // 
            // btnConfig
            // 
            btnConfig.Location = new Point(346, 37);
            btnConfig.Name = "btnConfig";
            btnConfig.Size = new Size(75, 23);
            btnConfig.TabIndex = 1;
            btnConfig.Text = "Browse...";
            btnConfig.Click += new EventHandler(btnConfig_Click);
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new Point(12, 72);
            label2.Name = "label2";
            label2.Text = "Firmware file";
            // 
            // txtFirmware
            // 
            txtFirmware.Location = new Point(90, 69);
            txtFirmware.Name = "txtFirmware";
            txtFirmware.Size = new Size(250, 20);
            txtFirmware.TabIndex = 2;
            // 
            // btnFirmware
            // 
            btnFirmware.Location = new Point(346, 67);
            btnFirmware.Name = "btnFirmware";
            btnFirmware.Size = new Size(75, 23);
            btnFirmware.TabIndex = 3;
            btnFirmware.Text = "Browse...";
            btnFirmware.Click += new EventHandler(btnFirmware_Click);
            // 
            // btnOK
            // 
            btnOK.Location = new Point(265, 105);
            btnOK.Name = "btnOK";
            btnOK.Size = new Size(75, 23);
            btnOK.TabIndex = 4;
            btnOK.Text = "OK";
            btnOK.Click += new EventHandler(btnOK_Click);
            // 
            // btnCancel
            // 
            btnCancel.DialogResult = DialogResult.Cancel;
            btnCancel.Location = new Point(346, 105);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new Size(75, 23);
            btnCancel.TabIndex = 5;
            btnCancel.Text = "Cancel";
            // 
            // frmSelectFile
            // 
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            ClientSize = new Size(433, 140);
            Controls.Add(lblDevice);
            Controls.Add(label1);
            Controls.Add(txtConfig);
            Controls.Add(btnConfig);
            Controls.Add(label2);
            Controls.Add(txtFirmware);
            Controls.Add(btnFirmware);
            Controls.Add(btnOK);
            Controls.Add(btnCancel);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmSelectFile";
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Text = "Select File";
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// Shows an open dialog with filter and puts the chosen path in box; a cancel keeps it.
        /// </summary>
        private void browse(TextBox box, string filter)
        {
            OpenFileDialog dialog = new OpenFileDialog();
            dialog.Filter = filter;
            dialog.FileName = box.Text;
            if (dialog.ShowDialog() == DialogResult.OK)
            {
                box.Text = dialog.FileName;
            }
            dialog.Dispose();
        }

        private void btnConfig_Click(object sender, EventArgs e)
        {
            browse(txtConfig, "Config file (*.cfg)|*.cfg|All files (*.*)|*.*");
        }

        private void btnFirmware_Click(object sender, EventArgs e)
        {
            browse(txtFirmware, "All files (*.*)|*.*");
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            mCfgName = txtConfig.Text.Trim();
            mFirmwareName = txtFirmware.Text.Trim();
            DialogResult = DialogResult.OK;
        }
    }
}
