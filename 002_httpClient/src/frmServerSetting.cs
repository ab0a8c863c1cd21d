using System.Drawing;
using System.Windows.Forms;

namespace httpClient
{
    /// <summary>
    /// Edits the server and group settings. The caller reads the properties after OK.
    /// </summary>
    public class frmServerSetting : Form
    {
        private TextBox txtHost;

        private TextBox txtPort;

        private TextBox txtPath;

        private TextBox txtGroupName;

        private TextBox txtGroupKey;

        private Button btnOK;

        private Button btnCancel;

        public string Host
        {
            get
            {
                return txtHost.Text.Trim();
            }
        }

        public string Port
        {
            get
            {
                return txtPort.Text.Trim();
            }
        }

        public string Path
        {
            get
            {
                return txtPath.Text.Trim();
            }
        }

        public string GroupName
        {
            get
            {
                return txtGroupName.Text;
            }
        }

        public string GroupKey
        {
            get
            {
                return txtGroupKey.Text;
            }
        }

        public frmServerSetting(string host, string path, string port, string groupName, string groupKey)
        {
            InitializeComponent();
            txtHost.Text = host;
            txtPath.Text = path;
            txtPort.Text = port;
            txtGroupName.Text = groupName;
            txtGroupKey.Text = groupKey;
        }

        /// <summary>
        /// One label and one text box per setting, in rows 28 pixels apart.
        /// </summary>
        private TextBox addRow(int row, string name, string caption)
        {
            Label label = new Label();
            label.AutoSize = true;
            label.Location = new Point(12, 15 + row * 28);
            label.Text = caption;
            TextBox textBox = new TextBox();
            textBox.Location = new Point(100, 12 + row * 28);
            textBox.Name = name;
            textBox.Size = new Size(200, 20);
            textBox.TabIndex = row;
            Controls.Add(label);
            Controls.Add(textBox);
            return textBox;
        }

        private void InitializeComponent()
        {
            SuspendLayout();
            txtHost = addRow(0, "txtHost", "Server");
            txtPort = addRow(1, "txtPort", "Port");
            txtPath = addRow(2, "txtPath", "Path");
            txtGroupName = addRow(3, "txtGroupName", "Group Name");
            txtGroupKey = addRow(4, "txtGroupKey", "Group Key");
            txtGroupKey.PasswordChar = '*';
            btnOK = new Button();
            btnOK.DialogResult = DialogResult.OK;
            btnOK.Location = new Point(144, 155);
            btnOK.Name = "btnOK";
            btnOK.Size = new Size(75, 23);
            btnOK.TabIndex = 5;
            btnOK.Text = "OK";
            btnCancel = new Button();
            btnCancel.DialogResult = DialogResult.Cancel;
            btnCancel.Location = new Point(225, 155);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new Size(75, 23);
            btnCancel.TabIndex = 6;
            btnCancel.Text = "Cancel";
            Controls.Add(btnOK);
            Controls.Add(btnCancel);
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            ClientSize = new Size(314, 190);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmServerSetting";
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Text = "Server Setting";
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
