/*
 * Shows the devices known to a message server, with each device's inbox and outbox messages in a
 * tree, and lets the user create (upload), download and delete those messages. At Load a Command
 * object is built with this form's progress and label methods as callbacks. refreshInfomation then
 * fills mLstDev and mLstMsg from the server, and refreshTreeview turns them into device, box,
 * title and attach nodes whose Name and Tag drive later actions. A node click records the node and
 * its kind in devSelectedNode, which the toolbar and context-menu handlers read to pick the
 * message, device or attachment to act on. A timer steps the progress bar during transfers, and
 * waitProgress pumps window messages until the bar fills. Server name, port, path, group name and
 * key come from properties that the settings dialog can change, and they are read again on every
 * request.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace httpClient
{
    public class frmClient : Form
    {
        /// <summary>
        /// Name values given to nodes by getDevNodeInfo. trvDevInfo_NodeMouseClick and the handlers
        /// compare a clicked node's Name against these to tell device, box, title and attach nodes
        /// apart, so changing one string changes how those nodes are recognised.
        /// </summary>
        private const string cTitleNodeName = "TitleNode";
        private const string cAttachNodeName = "AttachNode";
        private const string cDeviceNodeName = "DeviceNode";
        private const string cInboxNodeName = "InboxNodename";
        private const string cOutboxNodeName = "OutboxNodeName";
        private const string cDescriptionName = "DescriptionName";

        //Text on Node
        private const string cInboxText = "INBOX";
        /// <summary>
        /// Display text of the outbox node built by getDevNodeInfo. It is only shown; the node is
        /// recognised by its Name.
        /// </summary>
        private const string cOutboxTex = "OUTBOX";
        private const string cDescriptionText = "DESCRIPTION";
        private const string cAttactText = "ATTACH";

        private const string WISSERV_VER = "1.0.0";

        /// <summary>
        /// Appended to Path by getPath, so with Path "wis" every Command request goes to
        /// "wis/message.php".
        /// </summary>
        private const string mMessagePath = "message.php";

        private IContainer components;

        private ToolStrip toolStrip1;

        private ToolStripButton tspBtnCreate;

        private ToolStripSeparator toolStripSeparator1;

        private ToolStrip toolStrip2;

        private ToolStripProgressBar tsmProgress;

        private ToolStripLabel tsmLabelStatus;

        private ToolStripButton tspBtnClose;

        private ToolStripSeparator toolStripSeparator3;

        private Panel panel1;

        private ToolStripButton tspBtnDelete;

        private ToolStripSeparator toolStripSeparator5;

        private ToolStripSeparator toolStripSeparator6;

        private Timer tmrProcess;

        private ToolStripButton tspBtnAbout;

        private ToolStripLabel tspLabelMenu;

        private ToolStripButton tspBtnSetting;

        private ToolStripSeparator toolStripSeparator9;

        private Label label2;

        private Label label1;

        private TextBox txtdevName;

        private TextBox txtSerial;

        private TreeView trvDevInfo;

        private GroupBox groupBox1;

        private GroupBox groupBox2;

        private Button btnRefresh;

        private ContextMenuStrip ctmInboxMsg;

        private ToolStripMenuItem deleteAllTsmInboxMsg;

        private ToolStripMenuItem cancelTsmInboxMsg;

        private ContextMenuStrip ctmUpDown;

        private ToolStripMenuItem uploadTsmUpDown;

        private ToolStripMenuItem downloadTsmUpDown;

        private ToolStripMenuItem cancelTsmUpDown;

        private ContextMenuStrip ctmMsgTitle;

        private ToolStripMenuItem deleteTsmTitleMsg;

        private ToolStripMenuItem cancelTsmTitleMsg;

        private ImageList imgList;

        private ContextMenuStrip ctmUp;

        private ToolStripMenuItem uploadTsmUpload;

        private ToolStripMenuItem cancelTsmUpload;

        private ContextMenuStrip ctmDown;

        private ToolStripMenuItem downloadTsmDownload;

        private ToolStripMenuItem cancelTsmDownload;

        private ContextMenuStrip ctmOutboxMsg;

        private ToolStripMenuItem deleteAllTsmOutboxMsg;

        private ToolStripMenuItem cancelTsmOutboxMsg;

        private ToolStripMenuItem uploadTsmOutboxMsg;

        /// <summary>
        /// Devices from the last refreshInfomation. refreshTreeview walks this list, and it is
        /// cleared in place before each refetch.
        /// </summary>
        private List<device> mLstDev;

        /// <summary>
        /// Every message fetched for the listed devices. getMessage splits it into inbox and outbox
        /// sets by a UTIL source or destination.
        /// </summary>
        private List<Message> mLstMsg;

        /// <summary>
        /// Created in clientFrm_Load with this form's progress and label methods, so server calls
        /// report progress through this form. It is set to null in FormClosing.
        /// </summary>
        private Command mCmdObj;

        /// <summary>
        /// Last clicked node and its kind, set by trvDevInfo_NodeMouseClick. The delete, download
        /// and upload handlers read this rather than trvDevInfo.SelectedNode. Its default has a
        /// null selectNode and nodeType NONE.
        /// </summary>
        private DEVNODE devSelectedNode;

        private frmAbout mAboutFrm;

        /// <summary>
        /// Cursor saved by inactiveMouseCursor and put back by activeMouseCursor, so each
        /// wait-cursor start needs exactly one matching restore.
        /// </summary>
        private Cursor mTmpCursor;

        /// <summary>
        /// Callback run from FormClosing when set, through the clearInstance property.
        /// </summary>
        private clearInstanceNumber mDelegateFunc;

        /// <summary>
        /// Ticks counted since the last updateProgressbar start. tmrProcess_Tick advances the bar
        /// only while this is below progressVal.
        /// </summary>
        private int TmrCount;

        /// <summary>
        /// Tick budget given to updateProgressbar; 100 lets the bar climb up to 100 steps.
        /// </summary>
        private int progressVal;

        /// <summary>
        /// Set true by tmrProcess_Tick once the bar would reach its Maximum; waitProgress spins
        /// until that happens.
        /// </summary>
        private bool mProgressState;

        private string mProgramName = string.Empty;

        private string mServerName = string.Empty;

        private string mServerPort = string.Empty;

        private string mServerPath = string.Empty;

        private string mCfgName = string.Empty;

        private string mFirmwareName = string.Empty;

        private string mDeviceModel = string.Empty;

        private string mDeviceName = string.Empty;

        private string mGroupName = string.Empty;

        private string mGroupKey = string.Empty;

        /// <summary>
        /// Sent with every request as the wisserve serial through getWisserveSerial. It starts with
        /// the same text as WISSERV_VER.
        /// </summary>
        private string mWisserv = "1.0.0";

        private string mSerialNumber = string.Empty;

        /// <summary>
        /// Pairs the selected tree node with the kind it was judged to be, so handlers can check
        /// the kind before casting its Tag.
        /// </summary>
        private struct DEVNODE
        {
            public TreeNode selectNode;

            public NODE_SELECT nodeType;
        }

        /// <summary>
        /// Amount added to the bar per tick. progressStep changes it and updateProgressbar(0)
        /// resets it to 1.
        /// </summary>
        private int step = 1;

        /// <summary>
        /// Delegate run by frmClient_FormClosing, if set, after this form drops its lists and its
        /// Command object.
        /// </summary>
        public clearInstanceNumber clearInstance
        {
            get
            {
                return mDelegateFunc;
            }
            set
            {
                mDelegateFunc = value;
            }
        }

        public string ProgramName
        {
            get
            {
                return mProgramName;
            }
            set
            {
                mProgramName = value;
            }
        }

        public string ServerName
        {
            get
            {
                return mServerName;
            }
            set
            {
                mServerName = value;
            }
        }

        public string Path
        {
            get
            {
                return mServerPath;
            }
            set
            {
                mServerPath = value;
            }
        }

        public string Port
        {
            get
            {
                return mServerPort;
            }
            set
            {
                mServerPort = value;
            }
        }

        public string FirmwareName
        {
            get
            {
                return mFirmwareName;
            }
            set
            {
                mFirmwareName = value;
            }
        }

        public string ConfigName
        {
            get
            {
                return mCfgName;
            }
            set
            {
                mCfgName = value;
            }
        }

        public string GroupName
        {
            get
            {
                return mGroupName;
            }
            set
            {
                mGroupName = value;
            }
        }

        public string GroupKey
        {
            get
            {
                return mGroupKey;
            }
            set
            {
                mGroupKey = value;
            }
        }

        public string Wisserv
        {
            get
            {
                return mWisserv;
            }
            set
            {
                mWisserv = value;
            }
        }

        /// <summary>
        /// True once the timer-driven bar has filled. updateProgressbar clears it on a reset, and
        /// counting ticks clear it while they run.
        /// </summary>
        public bool ProgessStatus
        {
            get
            {
                return mProgressState;
            }
            set
            {
                mProgressState = value;
            }
        }

        /// <summary>
        /// getDeviceName reads the Name filter box, not this property.
        /// </summary>
        public string DeviceName
        {
            get
            {
                return mDeviceName;
            }
            set
            {
                mDeviceName = value;
            }
        }

        /// <summary>
        /// Read by getDeviceModel for device and message lookups and for the file selection dialog.
        /// </summary>
        public string DeviceModel
        {
            get
            {
                return mDeviceModel;
            }
            set
            {
                mDeviceModel = value;
            }
        }

        public string SerialNumber
        {
            get
            {
                return mSerialNumber;
            }
            set
            {
                mSerialNumber = value;
            }
        }

        /// <summary>
        /// Positions in imgList, whose strip holds six images in this order. getDevNodeInfo casts
        /// these values to set node icons.
        /// </summary>
        private enum IMAGE_INDEX
        {
            DEVICE_INDEX,
            DESCRIPTION_INDEX,
            INBOX_INDEX,
            OUTBOX_INDEX,
            MSG_INDEX,
            ATTACH_INDEX
        }

        /// <summary>
        /// Kinds of tree node. checkSelectMsg maps them from node depth and
        /// trvDevInfo_NodeMouseClick maps them from node Name.
        /// </summary>
        private enum NODE_SELECT
        {
            NONE,
            DEVICENODE,
            MSGBOXNODE,
            MSGTITLENODE,
            MSGATTACHNODE
        }

        public frmClient()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The name becomes the window title at Load and is passed to the About window.
        /// </summary>
        public frmClient(string programName)
        {
            InitializeComponent();
            ProgramName = programName;
        }

        /// <summary>
        /// Drops the lists and the Command reference. If Tag still holds the owning form because
        /// FormClosed did not clear it, that form is enabled again.
        /// </summary>
        ~frmClient()
        {
            if (mLstDev != null)
            {
                mLstDev = null;
            }
            if (mLstMsg != null)
            {
                mLstMsg = null;
            }
            if (mCmdObj != null)
            {
                mCmdObj = null;
            }
            if (Tag != null)
            {
                Form form = (Form)Tag;
                form.Enabled = true;
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the controls, menus and event wiring. The Create toolbar button runs
        /// tsBtnUpload_Click, so it starts the upload flow. The tree nodes added here are removed
        /// at Load by initialDeviceTreeView before any server data is shown.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmClient));
            TreeNode treeNode1 = new TreeNode("Description: V1.0.0A", 1, 1);
            TreeNode treeNode2 = new TreeNode("Attach", 5, 5);
            TreeNode treeNode3 = new TreeNode("Upgrade:10.256", 4, 4, new TreeNode[] { treeNode2 });
            TreeNode treeNode4 = new TreeNode("Attach", 4, 4);
            TreeNode treeNode5 = new TreeNode("Upgrade:Pending", 3, 3, new TreeNode[] { treeNode4 });
            TreeNode treeNode6 = new TreeNode("Inbox", 2, 2, new TreeNode[] { treeNode3, treeNode5 });
            TreeNode treeNode7 = new TreeNode("Attach", 6, 6);
            TreeNode treeNode8 = new TreeNode("Upgrade:Sent at 10.201", 4, 4, new TreeNode[] { treeNode7 });
            TreeNode treeNode9 = new TreeNode("Attach", 6, 6);
            TreeNode treeNode10 = new TreeNode("Title_2:Pending", 4, 4, new TreeNode[] { treeNode9 });
            TreeNode treeNode11 = new TreeNode("Attach", 6, 6);
            TreeNode treeNode12 = new TreeNode("Title_3:Pending", 4, 4, new TreeNode[] { treeNode11 });
            TreeNode treeNode13 = new TreeNode("Outbox", 2, 2, new TreeNode[] { treeNode8, treeNode10, treeNode12 });
            TreeNode treeNode14 = new TreeNode("Samutsakorn(CL27_0000)", new TreeNode[] { treeNode1, treeNode6, treeNode13 });
            toolStrip1 = new ToolStrip();
            tspLabelMenu = new ToolStripLabel();
            toolStripSeparator6 = new ToolStripSeparator();
            tspBtnCreate = new ToolStripButton();
            toolStripSeparator1 = new ToolStripSeparator();
            tspBtnClose = new ToolStripButton();
            toolStripSeparator3 = new ToolStripSeparator();
            tspBtnDelete = new ToolStripButton();
            toolStripSeparator5 = new ToolStripSeparator();
            tspBtnSetting = new ToolStripButton();
            toolStripSeparator9 = new ToolStripSeparator();
            tspBtnAbout = new ToolStripButton();
            toolStrip2 = new ToolStrip();
            tsmProgress = new ToolStripProgressBar();
            tsmLabelStatus = new ToolStripLabel();
            panel1 = new Panel();
            groupBox1 = new GroupBox();
            groupBox2 = new GroupBox();
            txtdevName = new TextBox();
            label1 = new Label();
            label2 = new Label();
            txtSerial = new TextBox();
            btnRefresh = new Button();
            trvDevInfo = new TreeView();
            imgList = new ImageList(components);
            tmrProcess = new Timer(components);
            ctmInboxMsg = new ContextMenuStrip(components);
            deleteAllTsmInboxMsg = new ToolStripMenuItem();
            cancelTsmInboxMsg = new ToolStripMenuItem();
            ctmUpDown = new ContextMenuStrip(components);
            uploadTsmUpDown = new ToolStripMenuItem();
            downloadTsmUpDown = new ToolStripMenuItem();
            cancelTsmUpDown = new ToolStripMenuItem();
            ctmMsgTitle = new ContextMenuStrip(components);
            deleteTsmTitleMsg = new ToolStripMenuItem();
            cancelTsmTitleMsg = new ToolStripMenuItem();
            ctmUp = new ContextMenuStrip(components);
            uploadTsmUpload = new ToolStripMenuItem();
            cancelTsmUpload = new ToolStripMenuItem();
            ctmDown = new ContextMenuStrip(components);
            downloadTsmDownload = new ToolStripMenuItem();
            cancelTsmDownload = new ToolStripMenuItem();
            ctmOutboxMsg = new ContextMenuStrip(components);
            uploadTsmOutboxMsg = new ToolStripMenuItem();
            deleteAllTsmOutboxMsg = new ToolStripMenuItem();
            cancelTsmOutboxMsg = new ToolStripMenuItem();
            toolStrip1.SuspendLayout();
            toolStrip2.SuspendLayout();
            panel1.SuspendLayout();
            groupBox1.SuspendLayout();
            groupBox2.SuspendLayout();
            ctmInboxMsg.SuspendLayout();
            ctmUpDown.SuspendLayout();
            ctmMsgTitle.SuspendLayout();
            ctmUp.SuspendLayout();
            ctmDown.SuspendLayout();
            ctmOutboxMsg.SuspendLayout();
            SuspendLayout();
            // 
            // toolStrip1
            // 
            toolStrip1.AutoSize = false;
            toolStrip1.BackColor = SystemColors.ScrollBar;
            toolStrip1.Dock = DockStyle.Left;
            toolStrip1.Items.AddRange(new ToolStripItem[] {
                tspLabelMenu,
                toolStripSeparator6,
                tspBtnCreate,
                toolStripSeparator1,
                tspBtnClose,
                toolStripSeparator3,
                tspBtnDelete,
                toolStripSeparator5,
                tspBtnSetting,
                toolStripSeparator9,
                tspBtnAbout});
            toolStrip1.Location = new Point(0, 0);
            toolStrip1.Name = "toolStrip1";
            toolStrip1.Size = new Size(114, 448);
            toolStrip1.TabIndex = 0;
            toolStrip1.TabStop = true;
            toolStrip1.Text = "toolStrip1";
            // 
            // tspLabelMenu
            // 
            tspLabelMenu.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold | FontStyle.Underline, GraphicsUnit.Point, ((byte)(0)));
            tspLabelMenu.ForeColor = Color.Blue;
            tspLabelMenu.ImageAlign = ContentAlignment.MiddleLeft;
            tspLabelMenu.Name = "tspLabelMenu";
            tspLabelMenu.Size = new Size(112, 13);
            tspLabelMenu.Text = "Main Menu";
            tspLabelMenu.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // toolStripSeparator6
            // 
            toolStripSeparator6.Name = "toolStripSeparator6";
            toolStripSeparator6.Size = new Size(112, 6);
            // 
            // tspBtnCreate
            // 
            tspBtnCreate.AutoSize = false;
            tspBtnCreate.AutoToolTip = false;
            tspBtnCreate.BackColor = SystemColors.ScrollBar;
            tspBtnCreate.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            tspBtnCreate.Image = ((Image)(resources.GetObject("tspBtnCreate.Image")));
            tspBtnCreate.ImageAlign = ContentAlignment.MiddleLeft;
            tspBtnCreate.ImageTransparentColor = Color.Magenta;
            tspBtnCreate.Name = "tspBtnCreate";
            tspBtnCreate.RightToLeft = RightToLeft.No;
            tspBtnCreate.Size = new Size(100, 20);
            tspBtnCreate.Text = "Create";
            tspBtnCreate.Click += new EventHandler(tsBtnUpload_Click);
            // 
            // toolStripSeparator1
            // 
            toolStripSeparator1.Name = "toolStripSeparator1";
            toolStripSeparator1.Size = new Size(112, 6);
            // 
            // tspBtnClose
            // 
            tspBtnClose.Alignment = ToolStripItemAlignment.Right;
            tspBtnClose.AutoSize = false;
            tspBtnClose.AutoToolTip = false;
            tspBtnClose.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            tspBtnClose.Image = ((Image)(resources.GetObject("tspBtnClose.Image")));
            tspBtnClose.ImageAlign = ContentAlignment.MiddleLeft;
            tspBtnClose.ImageTransparentColor = Color.Magenta;
            tspBtnClose.Name = "tspBtnClose";
            tspBtnClose.Size = new Size(100, 20);
            tspBtnClose.Text = "Close";
            tspBtnClose.Click += new EventHandler(tspBtnClose_Click);
            // 
            // toolStripSeparator3
            // 
            toolStripSeparator3.Alignment = ToolStripItemAlignment.Right;
            toolStripSeparator3.Name = "toolStripSeparator3";
            toolStripSeparator3.Size = new Size(112, 6);
            // 
            // tspBtnDelete
            // 
            tspBtnDelete.AutoSize = false;
            tspBtnDelete.AutoToolTip = false;
            tspBtnDelete.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            tspBtnDelete.Image = ((Image)(resources.GetObject("tspBtnDelete.Image")));
            tspBtnDelete.ImageAlign = ContentAlignment.MiddleLeft;
            tspBtnDelete.ImageTransparentColor = Color.Magenta;
            tspBtnDelete.Name = "tspBtnDelete";
            tspBtnDelete.Size = new Size(100, 20);
            tspBtnDelete.Text = "Delete";
            tspBtnDelete.Click += new EventHandler(tspBtnDelete_Click);
            // 
            // toolStripSeparator5
            // 
            toolStripSeparator5.Name = "toolStripSeparator5";
            toolStripSeparator5.Size = new Size(112, 6);
            // 
            // tspBtnSetting
            // 
            tspBtnSetting.AutoSize = false;
            tspBtnSetting.Image = ((Image)(resources.GetObject("tspBtnSetting.Image")));
            tspBtnSetting.ImageAlign = ContentAlignment.MiddleLeft;
            tspBtnSetting.ImageTransparentColor = Color.Magenta;
            tspBtnSetting.Name = "tspBtnSetting";
            tspBtnSetting.Size = new Size(100, 20);
            tspBtnSetting.Text = "Setting";
            tspBtnSetting.Click += new EventHandler(tspBtnSetting_Click);
            // 
            // toolStripSeparator9
            // 
            toolStripSeparator9.Name = "toolStripSeparator9";
            toolStripSeparator9.Size = new Size(112, 6);
            // 
            // tspBtnAbout
            // 
            tspBtnAbout.AutoSize = false;
            tspBtnAbout.AutoToolTip = false;
            tspBtnAbout.BackColor = SystemColors.ScrollBar;
            tspBtnAbout.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            tspBtnAbout.Image = ((Image)(resources.GetObject("tspBtnAbout.Image")));
            tspBtnAbout.ImageAlign = ContentAlignment.MiddleLeft;
            tspBtnAbout.ImageTransparentColor = Color.Magenta;
            tspBtnAbout.Name = "tspBtnAbout";
            tspBtnAbout.Size = new Size(100, 20);
            tspBtnAbout.Text = "About";
            tspBtnAbout.Click += new EventHandler(tspBtnAbout_Click);
            // 
            // toolStrip2
            // 
            toolStrip2.BackColor = SystemColors.Control;
            toolStrip2.Dock = DockStyle.Bottom;
            toolStrip2.Items.AddRange(new ToolStripItem[] {
                tsmProgress,
                tsmLabelStatus});
            toolStrip2.Location = new Point(114, 423);
            toolStrip2.Name = "toolStrip2";
            toolStrip2.Size = new Size(342, 25);
            toolStrip2.TabIndex = 1;
            toolStrip2.Text = "toolStrip2";
            // 
            // tsmProgress
            // 
            tsmProgress.Name = "tsmProgress";
            tsmProgress.Size = new Size(200, 22);
            // 
            // tsmLabelStatus
            // 
            tsmLabelStatus.Name = "tsmLabelStatus";
            tsmLabelStatus.Size = new Size(86, 22);
            tsmLabelStatus.Text = "toolStripLabel1";
            // 
            // panel1
            // 
            panel1.Controls.Add(groupBox1);
            panel1.Dock = DockStyle.Fill;
            panel1.Location = new Point(114, 0);
            panel1.Name = "panel1";
            panel1.Size = new Size(342, 423);
            panel1.TabIndex = 2;
            // 
            // groupBox1
            // 
            groupBox1.Controls.Add(groupBox2);
            groupBox1.Controls.Add(btnRefresh);
            groupBox1.Controls.Add(trvDevInfo);
            groupBox1.Location = new Point(13, 3);
            groupBox1.Name = "groupBox1";
            groupBox1.Size = new Size(317, 412);
            groupBox1.TabIndex = 5;
            groupBox1.TabStop = false;
            groupBox1.Text = "Device Information";
            // 
            // groupBox2
            // 
            groupBox2.Controls.Add(txtdevName);
            groupBox2.Controls.Add(label1);
            groupBox2.Controls.Add(label2);
            groupBox2.Controls.Add(txtSerial);
            groupBox2.Location = new Point(11, 19);
            groupBox2.Name = "groupBox2";
            groupBox2.Size = new Size(215, 73);
            groupBox2.TabIndex = 6;
            groupBox2.TabStop = false;
            groupBox2.Text = "Filter ";
            // 
            // txtdevName
            // 
            txtdevName.Location = new Point(51, 19);
            txtdevName.MaxLength = 255;
            txtdevName.Name = "txtdevName";
            txtdevName.Size = new Size(153, 20);
            txtdevName.TabIndex = 2;
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new Point(10, 22);
            label1.Name = "label1";
            label1.Size = new Size(35, 13);
            label1.TabIndex = 3;
            label1.Text = "Name";
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new Point(10, 47);
            label2.Name = "label2";
            label2.Size = new Size(33, 13);
            label2.TabIndex = 4;
            label2.Text = "Serial";
            // 
            // txtSerial
            // 
            txtSerial.Location = new Point(51, 44);
            txtSerial.MaxLength = 255;
            txtSerial.Name = "txtSerial";
            txtSerial.Size = new Size(153, 20);
            txtSerial.TabIndex = 1;
            // 
            // btnRefresh
            // 
            btnRefresh.BackColor = SystemColors.Control;
            btnRefresh.Location = new Point(232, 25);
            btnRefresh.Name = "btnRefresh";
            btnRefresh.Size = new Size(72, 23);
            btnRefresh.TabIndex = 5;
            btnRefresh.Text = "Refresh";
            btnRefresh.UseVisualStyleBackColor = false;
            btnRefresh.Click += new EventHandler(btnRefresh_Click);
            // 
            // trvDevInfo
            // 
            trvDevInfo.ImageIndex = 0;
            trvDevInfo.ImageList = imgList;
            trvDevInfo.Indent = 19;
            trvDevInfo.Location = new Point(11, 106);
            trvDevInfo.Name = "trvDevInfo";
            treeNode1.ImageIndex = 1;
            treeNode1.Name = "Node0";
            treeNode1.NodeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(222)));
            treeNode1.SelectedImageIndex = 1;
            treeNode1.Text = "Description: V1.0.0A";
            treeNode2.ImageIndex = 5;
            treeNode2.Name = "Node20";
            treeNode2.NodeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Italic, GraphicsUnit.Point, ((byte)(222)));
            treeNode2.SelectedImageIndex = 5;
            treeNode2.Text = "Attach";
            treeNode3.ImageIndex = 4;
            treeNode3.Name = "Node2";
            treeNode3.SelectedImageIndex = 4;
            treeNode3.Text = "Upgrade:10.256";
            treeNode4.ImageIndex = 4;
            treeNode4.Name = "Node21";
            treeNode4.NodeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Italic, GraphicsUnit.Point, ((byte)(222)));
            treeNode4.SelectedImageIndex = 4;
            treeNode4.Text = "Attach";
            treeNode5.ImageIndex = 3;
            treeNode5.Name = "Node4";
            treeNode5.SelectedImageIndex = 3;
            treeNode5.Text = "Upgrade:Pending";
            treeNode6.ImageIndex = 2;
            treeNode6.Name = "Node0";
            treeNode6.NodeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(222)));
            treeNode6.SelectedImageIndex = 2;
            treeNode6.Text = "Inbox";
            treeNode7.ImageIndex = 6;
            treeNode7.Name = "Node22";
            treeNode7.NodeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Italic, GraphicsUnit.Point, ((byte)(222)));
            treeNode7.SelectedImageIndex = 6;
            treeNode7.Text = "Attach";
            treeNode8.ImageIndex = 4;
            treeNode8.Name = "Node5";
            treeNode8.SelectedImageIndex = 4;
            treeNode8.Text = "Upgrade:Sent at 10.201";
            treeNode9.ImageIndex = 6;
            treeNode9.Name = "Node18";
            treeNode9.NodeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Italic, GraphicsUnit.Point, ((byte)(222)));
            treeNode9.SelectedImageIndex = 6;
            treeNode9.Text = "Attach";
            treeNode10.ImageIndex = 4;
            treeNode10.Name = "Node6";
            treeNode10.SelectedImageIndex = 4;
            treeNode10.Text = "Title_2:Pending";
            treeNode11.ImageIndex = 6;
            treeNode11.Name = "Node19";
            treeNode11.NodeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Italic, GraphicsUnit.Point, ((byte)(222)));
            treeNode11.SelectedImageIndex = 6;
            treeNode11.Text = "Attach";
            treeNode12.ImageIndex = 4;
            treeNode12.Name = "Node7";
            treeNode12.SelectedImageIndex = 4;
            treeNode12.Text = "Title_3:Pending";
            treeNode13.ImageIndex = 2;
            treeNode13.Name = "Node1";
            treeNode13.NodeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(222)));
            treeNode13.SelectedImageIndex = 2;
            treeNode13.Text = "Outbox";
            treeNode14.Name = "Node0";
            treeNode14.NodeFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(222)));
            treeNode14.Text = "Samutsakorn(CL27_0000)";
            trvDevInfo.Nodes.AddRange(new TreeNode[] {
                treeNode14});
            trvDevInfo.SelectedImageIndex = 0;
            trvDevInfo.Size = new Size(293, 293);
            trvDevInfo.TabIndex = 0;
            trvDevInfo.NodeMouseClick += new TreeNodeMouseClickEventHandler(trvDevInfo_NodeMouseClick);
            // 
            // imgList
            // 
            imgList.Images.AddStrip((Image)(resources.GetObject("imgList.ImageStrip")));
            imgList.TransparentColor = Color.Transparent;
            imgList.Images.SetKeyName(0, "CL27.png");
            imgList.Images.SetKeyName(1, "Description.png");
            imgList.Images.SetKeyName(2, "inbox.png");
            imgList.Images.SetKeyName(3, "outbox.png");
            imgList.Images.SetKeyName(4, "message.png");
            imgList.Images.SetKeyName(5, "Attach.png");
            // 
            // tmrProcess
            // 
            tmrProcess.Tick += new EventHandler(tmrProcess_Tick);
            // 
            // ctmInboxMsg
            // 
            ctmInboxMsg.Items.AddRange(new ToolStripItem[] {
                deleteAllTsmInboxMsg,
                cancelTsmInboxMsg});
            ctmInboxMsg.Name = "ctmMsgBox";
            ctmInboxMsg.Size = new Size(125, 48);
            // 
            // deleteAllTsmInboxMsg
            // 
            deleteAllTsmInboxMsg.Image = ((Image)(resources.GetObject("deleteAllTsmInboxMsg.Image")));
            deleteAllTsmInboxMsg.Name = "deleteAllTsmInboxMsg";
            deleteAllTsmInboxMsg.Size = new Size(124, 22);
            deleteAllTsmInboxMsg.Text = "Delete All";
            deleteAllTsmInboxMsg.Click += new EventHandler(deleteAllTsmInboxMsg_Click);
            // 
            // cancelTsmInboxMsg
            // 
            cancelTsmInboxMsg.Image = ((Image)(resources.GetObject("cancelTsmInboxMsg.Image")));
            cancelTsmInboxMsg.Name = "cancelTsmInboxMsg";
            cancelTsmInboxMsg.Size = new Size(124, 22);
            cancelTsmInboxMsg.Text = "Cancel";
            cancelTsmInboxMsg.Click += new EventHandler(cancelTsmInboxMsg_Click);
            // 
            // ctmUpDown
            // 
            ctmUpDown.Items.AddRange(new ToolStripItem[] {
                uploadTsmUpDown,
                downloadTsmUpDown,
                cancelTsmUpDown});
            ctmUpDown.Name = "ctmLoad";
            ctmUpDown.Size = new Size(129, 70);
            // 
            // uploadTsmUpDown
            // 
            uploadTsmUpDown.Image = ((Image)(resources.GetObject("uploadTsmUpDown.Image")));
            uploadTsmUpDown.Name = "uploadTsmUpDown";
            uploadTsmUpDown.Size = new Size(128, 22);
            uploadTsmUpDown.Text = "Create";
            uploadTsmUpDown.Click += new EventHandler(uploadTsmUpDown_Click);
            // 
            // downloadTsmUpDown
            // 
            downloadTsmUpDown.Image = ((Image)(resources.GetObject("downloadTsmUpDown.Image")));
            downloadTsmUpDown.Name = "downloadTsmUpDown";
            downloadTsmUpDown.Size = new Size(128, 22);
            downloadTsmUpDown.Text = "Download";
            downloadTsmUpDown.Click += new EventHandler(downloadTsmUpDown_Click);
            // 
            // cancelTsmUpDown
            // 
            cancelTsmUpDown.Image = ((Image)(resources.GetObject("cancelTsmUpDown.Image")));
            cancelTsmUpDown.Name = "cancelTsmUpDown";
            cancelTsmUpDown.Size = new Size(128, 22);
            cancelTsmUpDown.Text = "Cancel";
            cancelTsmUpDown.Click += new EventHandler(cancelTsmUpDown_Click);
            // 
            // ctmMsgTitle
            // 
            ctmMsgTitle.Items.AddRange(new ToolStripItem[] {
                deleteTsmTitleMsg,
                cancelTsmTitleMsg});
            ctmMsgTitle.Name = "ctmMsgTitle";
            ctmMsgTitle.Size = new Size(111, 48);
            // 
            // deleteTsmTitleMsg
            // 
            deleteTsmTitleMsg.Image = ((Image)(resources.GetObject("deleteTsmTitleMsg.Image")));
            deleteTsmTitleMsg.Name = "deleteTsmTitleMsg";
            deleteTsmTitleMsg.Size = new Size(110, 22);
            deleteTsmTitleMsg.Text = "Delete";
            deleteTsmTitleMsg.Click += new EventHandler(deleteTsmTitleMsg_Click);
            // 
            // cancelTsmTitleMsg
            // 
            cancelTsmTitleMsg.Image = ((Image)(resources.GetObject("cancelTsmTitleMsg.Image")));
            cancelTsmTitleMsg.Name = "cancelTsmTitleMsg";
            cancelTsmTitleMsg.Size = new Size(110, 22);
            cancelTsmTitleMsg.Text = "Cancel";
            cancelTsmTitleMsg.Click += new EventHandler(cancelTsmTitleMsg_Click);
            // 
            // ctmUp
            // 
            ctmUp.Items.AddRange(new ToolStripItem[] {
                uploadTsmUpload,
                cancelTsmUpload});
            ctmUp.Name = "contextMenuStrip1";
            ctmUp.Size = new Size(111, 48);
            // 
            // uploadTsmUpload
            // 
            uploadTsmUpload.Image = ((Image)(resources.GetObject("uploadTsmUpload.Image")));
            uploadTsmUpload.Name = "uploadTsmUpload";
            uploadTsmUpload.Size = new Size(110, 22);
            uploadTsmUpload.Text = "Create";
            uploadTsmUpload.Click += new EventHandler(uploadTsmUpload_Click);
            // 
            // cancelTsmUpload
            // 
            cancelTsmUpload.Image = ((Image)(resources.GetObject("cancelTsmUpload.Image")));
            cancelTsmUpload.Name = "cancelTsmUpload";
            cancelTsmUpload.Size = new Size(110, 22);
            cancelTsmUpload.Text = "Cancel";
            cancelTsmUpload.Click += new EventHandler(cancelTsmUpload_Click);
            // 
            // ctmDown
            // 
            ctmDown.Items.AddRange(new ToolStripItem[] {
                downloadTsmDownload,
                cancelTsmDownload});
            ctmDown.Name = "ctmDown";
            ctmDown.Size = new Size(129, 48);
            // 
            // downloadTsmDownload
            // 
            downloadTsmDownload.Image = ((Image)(resources.GetObject("downloadTsmDownload.Image")));
            downloadTsmDownload.Name = "downloadTsmDownload";
            downloadTsmDownload.Size = new Size(128, 22);
            downloadTsmDownload.Text = "Download";
            downloadTsmDownload.Click += new EventHandler(downloadTsmDownload_Click);
            // 
            // cancelTsmDownload
            // 
            cancelTsmDownload.Image = ((Image)(resources.GetObject("cancelTsmDownload.Image")));
            cancelTsmDownload.Name = "cancelTsmDownload";
            cancelTsmDownload.Size = new Size(128, 22);
            cancelTsmDownload.Text = "Cancel";
            cancelTsmDownload.Click += new EventHandler(cancelTsmDownload_Click);
            // 
            // ctmOutboxMsg
            // 
            ctmOutboxMsg.Items.AddRange(new ToolStripItem[] {
                uploadTsmOutboxMsg,
                deleteAllTsmOutboxMsg,
                cancelTsmOutboxMsg});
            ctmOutboxMsg.Name = "ctmOutboxMsg";
            ctmOutboxMsg.Size = new Size(125, 70);
            // 
            // uploadTsmOutboxMsg
            // 
            uploadTsmOutboxMsg.Image = ((Image)(resources.GetObject("uploadTsmOutboxMsg.Image")));
            uploadTsmOutboxMsg.Name = "uploadTsmOutboxMsg";
            uploadTsmOutboxMsg.Size = new Size(124, 22);
            uploadTsmOutboxMsg.Text = "Create";
            uploadTsmOutboxMsg.Click += new EventHandler(uploadTsmOutboxMsg_Click);
            // 
            // deleteAllTsmOutboxMsg
            // 
            deleteAllTsmOutboxMsg.Image = ((Image)(resources.GetObject("deleteAllTsmOutboxMsg.Image")));
            deleteAllTsmOutboxMsg.Name = "deleteAllTsmOutboxMsg";
            deleteAllTsmOutboxMsg.Size = new Size(124, 22);
            deleteAllTsmOutboxMsg.Text = "Delete All";
            deleteAllTsmOutboxMsg.Click += new EventHandler(deleteAllTsmOutboxMsg_Click);
            // 
            // cancelTsmOutboxMsg
            // 
            cancelTsmOutboxMsg.Image = ((Image)(resources.GetObject("cancelTsmOutboxMsg.Image")));
            cancelTsmOutboxMsg.Name = "cancelTsmOutboxMsg";
            cancelTsmOutboxMsg.Size = new Size(124, 22);
            cancelTsmOutboxMsg.Text = "Cancel";
            cancelTsmOutboxMsg.Click += new EventHandler(cancelTsmOutboxMsg_Click);
            // 
            // frmClient
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            BackColor = SystemColors.Control;
            ClientSize = new Size(456, 448);
            Controls.Add(panel1);
            Controls.Add(toolStrip2);
            Controls.Add(toolStrip1);
            Icon = ((Icon)(resources.GetObject("$this.Icon")));
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmClient";
            SizeGripStyle = SizeGripStyle.Hide;
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Client";
            FormClosing += new FormClosingEventHandler(frmClient_FormClosing);
            FormClosed += new FormClosedEventHandler(frmClient_FormClosed);
            Load += new EventHandler(clientFrm_Load);
            toolStrip1.ResumeLayout(false);
            toolStrip1.PerformLayout();
            toolStrip2.ResumeLayout(false);
            toolStrip2.PerformLayout();
            panel1.ResumeLayout(false);
            groupBox1.ResumeLayout(false);
            groupBox2.ResumeLayout(false);
            groupBox2.PerformLayout();
            ctmInboxMsg.ResumeLayout(false);
            ctmUpDown.ResumeLayout(false);
            ctmMsgTitle.ResumeLayout(false);
            ctmUp.ResumeLayout(false);
            ctmDown.ResumeLayout(false);
            ctmOutboxMsg.ResumeLayout(false);
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// On each tick, while fewer than progressVal ticks have passed, adds step to the bar.
        /// Example: updateProgressbar(100) with step 1, the bar at 0 and a Maximum of 100. Ticks 1
        /// to 99 set the bar to 1 through 99. Tick 100 computes 100, which is not below Maximum, so
        /// ProgessStatus turns true and the timer stops. If TmrCount reaches progressVal before the
        /// bar reaches Maximum, later ticks change nothing and ProgessStatus stays false.
        /// </summary>
        private void tmrProcess_Tick(object sender, EventArgs e)
        {
            int barValue = tsmProgress.Value;
            if (TmrCount < progressVal)
            {
                // Cleared on every counting tick, so waitProgress keeps waiting until the tick
                // that fills the bar.
                ProgessStatus = false;
                TmrCount++;
                barValue += step;
                if (barValue < tsmProgress.Maximum)
                {
                    tsmProgress.Value = barValue;
                    return;
                }
                ProgessStatus = true;
                tmrProcess.Stop();
            }
        }

        /// <summary>
        /// Shows the label if it is hidden and sets its text to status followed by msg. Command
        /// receives this method as its label callback.
        /// </summary>
        public void updateLbl(string status, string msg)
        {
            if (!tsmLabelStatus.Visible)
            {
                tsmLabelStatus.Visible = true;
            }
            tsmLabelStatus.Text = status + msg;
        }

        public void hideLbl()
        {
            tsmLabelStatus.Visible = false;
        }

        public void showLbl()
        {
            tsmLabelStatus.Visible = true;
        }

        public void stopProgress()
        {
            tmrProcess.Stop();
        }

        /// <summary>
        /// Restarts the timer so the new interval, in milliseconds, applies from the next tick.
        /// </summary>
        public void progressSpeed(int speed)
        {
            tmrProcess.Stop();
            tmrProcess.Interval = speed;
            tmrProcess.Start();
        }

        public void progressStep(int nstep)
        {
            step = nstep;
        }

        public void hideProgressBar()
        {
            tsmProgress.Visible = false;
        }

        public void showProgressBar()
        {
            if (!tsmProgress.Visible)
            {
                tsmProgress.Visible = true;
            }
        }

        /// <summary>
        /// A percent of 0 or below resets the counters, bar, status and step, and stops the timer.
        /// A positive value starts a run of that many ticks from the current bar value. The bar
        /// value is not reset on that path; calling clearProcessStatus first makes the run start
        /// from zero.
        /// </summary>
        public void updateProgressbar(int percent)
        {
            showProgressBar();
            if (percent <= 0)
            {
                TmrCount = 0;
                progressVal = 0;
                tsmProgress.Value = 0;
                ProgessStatus = false;
                step = 1;
                tmrProcess.Stop();
            }
            else
            {
                // Starts each run at a 10 ms interval; progressSpeed can change it later during
                // the run.
                tmrProcess.Enabled = true;
                tmrProcess.Interval = 10;
                TmrCount = 0;
                progressVal = percent;
                tmrProcess.Start();
            }
        }

        /// <summary>
        /// Busy-waits for the bar to fill. Application.DoEvents lets the timer ticks run inside
        /// this loop, and other window messages and user input are handled while it waits.
        /// </summary>
        public void waitProgress()
        {
            while (!ProgessStatus)
            {
                Application.DoEvents();
            }
        }

        /// <summary>
        /// Resets the progress state through updateProgressbar(0), which shows the bar first, then
        /// hides both the bar and the label.
        /// </summary>
        public void clearProcessStatus()
        {
            updateProgressbar(0);
            updateLbl("", "");
            hideProgressBar();
            hideLbl();
        }

        private string getServerName()
        {
            return ServerName;
        }

        private string getserverPath()
        {
            return mServerPath;
        }

        /// <summary>
        /// Example: Path "wis" gives "wis/message.php"; an empty Path gives "/message.php".
        /// </summary>
        private string getPath()
        {
            return Path + "/" + mMessagePath;
        }

        private string getPort()
        {
            return Port;
        }

        private string getWisserveSerial()
        {
            return Wisserv;
        }

        private string getDeviceModel()
        {
            return DeviceModel;
        }

        /// <summary>
        /// Serial and name come from the filter text boxes, so lookups follow what the user typed
        /// rather than the SerialNumber or DeviceName properties.
        /// </summary>
        private string getDeviceSerial()
        {
            return txtSerial.Text;
        }

        private string getDeviceName()
        {
            return txtdevName.Text;
        }

        private string getGroupName()
        {
            return GroupName;
        }

        private string getGroupKey()
        {
            return GroupKey;
        }

        /// <summary>
        /// Only clears the given tree.
        /// </summary>
        private void addDeviceToTreeView(ref TreeView devView, List<device> devLst)
        {
            devView.Nodes.Clear();
        }

        /// <summary>
        /// Removes every node, including those added by InitializeComponent.
        /// </summary>
        private void initialDeviceTreeView()
        {
            trvDevInfo.Nodes.Clear();
        }

        /// <summary>
        /// Blocks the refresh, settings, about, tree and filter controls during a server round
        /// trip; the Close button keeps focus.
        /// </summary>
        private void inactiveControl()
        {
            btnRefresh.Enabled = false;
            tspBtnAbout.Enabled = false;
            tspBtnSetting.Enabled = false;
            trvDevInfo.Enabled = false;
            txtdevName.Enabled = false;
            txtSerial.Enabled = false;
            tspBtnClose.Select();
        }

        private void activeControl()
        {
            btnRefresh.Enabled = true;
            tspBtnAbout.Enabled = true;
            tspBtnSetting.Enabled = true;
            trvDevInfo.Enabled = true;
            txtdevName.Enabled = true;
            txtSerial.Enabled = true;
            btnRefresh.Select();
            btnRefresh.Focus();
        }

        /// <summary>
        /// Must be followed by activeMouseCursor, which restores the saved cursor and then forgets
        /// it.
        /// </summary>
        private void inactiveMouseCursor()
        {
            mTmpCursor = Cursor.Current;
            Cursor.Current = Cursors.WaitCursor;
        }

        private void activeMouseCursor()
        {
            Cursor.Current = mTmpCursor;
            mTmpCursor = null;
        }

        /// <summary>
        /// Returns five null entries.
        /// </summary>
        private string[] getMessageID()
        {
            return new string[5];
        }

        /// <summary>
        /// Counts the entries that are not the empty string, so null entries count as chosen.
        /// Example: {"12", "", "7"} counts 2 and goes to the server. {"", ""} or an empty array
        /// counts 0, shows a prompt and returns false without a request. Otherwise the result is
        /// whatever Command.deleteMessage reported, and its exceptions pass to the caller.
        /// </summary>
        private bool deleteMessage(string[] msgID)
        {
            bool deleted = false;
            int selectedCount = 0;
            for (int i = 0; i < msgID.Length; i++)
            {
                if (msgID[i] != string.Empty)
                {
                    selectedCount++;
                }
            }
            if (selectedCount == 0)
            {
                MessageBox.Show("Please selecte message which would be delete.", "Message Selection Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return false;
            }
            string serverName = getServerName();
            string path = getPath();
            string port = getPort();
            string wisserveSerial = getWisserveSerial();
            string groupName = getGroupName();
            string groupKey = getGroupKey();
            try
            {
                deleted = mCmdObj.deleteMessage(msgID, serverName, path, port, wisserveSerial, groupName, groupKey);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            if (!deleted)
            {
                return false;
            }
            return deleted;
        }

        /// <summary>
        /// Sends one message ID to the server with no local check; used for a single title node.
        /// </summary>
        private bool deleteMessage(string msgID)
        {
            bool deleted = false;
            string serverName = getServerName();
            string path = getPath();
            string port = getPort();
            string wisserveSerial = getWisserveSerial();
            string groupName = getGroupName();
            string groupKey = getGroupKey();
            try
            {
                deleted = mCmdObj.deleteMessage(msgID, serverName, path, port, wisserveSerial, groupName, groupKey);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            if (!deleted)
            {
                return false;
            }
            return deleted;
        }

        /// <summary>
        /// Fetches the devices matching model and serial from the server. Exceptions pass up to
        /// refreshInfomation.
        /// </summary>
        private List<device> getDeviceListFromServer(string deviceModel, string serialNumber)
        {
            bool success = false;
            List<device> deviceList = null;
            string serverName = getServerName();
            string port = getPort();
            string path = getPath();
            string wisserveSerial = getWisserveSerial();
            string groupName = getGroupName();
            string groupKey = getGroupKey();
            try
            {
                deviceList = mCmdObj.getDeviceList(deviceModel, serialNumber, serverName, path, port, wisserveSerial, groupName, groupKey, ref success);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return deviceList;
        }

        /// <summary>
        /// Collects the messages of every device into one list. reply holds the last reply. Its
        /// items are copied before it is cleared, so clearing does not touch the result.
        /// </summary>
        private List<Message> getMessageForAll(List<device> lstDev, ref Command cmdObj)
        {
            List<Message> messages = new List<Message>();
            List<Message> reply = null;
            bool success = false;
            string serverName = getServerName();
            string path = getPath();
            string port = getPort();
            string wisserveSerial = getWisserveSerial();
            string groupName = getGroupName();
            string groupKey = getGroupKey();
            for (int i = 0; i < lstDev.Count; i++)
            {
                device dev = lstDev[i];
                try
                {
                    // Each request carries this device's model and serial, with an empty first
                    // argument.
                    reply = cmdObj.getMessageList(string.Empty, dev.Model, dev.SerialNumber, serverName, path, port, wisserveSerial, groupName, groupKey, ref success);
                }
                catch (Exception ex)
                {
                    messages = null;
                    throw ex;
                }
                for (int j = 0; j < reply.Count; j++)
                {
                    Message item = reply[j];
                    messages.Add(item);
                }
            }
            // With an empty device list the loop never runs and reply is still null, which the
            // null-conditional call allows.
            reply?.Clear();
            return messages;
        }

        /// <summary>
        /// Same as getMessageForAll, but clears each reply right after copying it.
        /// </summary>
        private List<Message> getMessageForDevice(List<device> lstDev, ref Command cmdObj)
        {
            List<Message> messages = new List<Message>();
            int devIndex = 0;
            bool success = false;
            while (devIndex < lstDev.Count)
            {
                device dev = lstDev[devIndex];
                List<Message> reply = null;
                string serverName = getServerName();
                string path = getPath();
                string port = getPort();
                string wisserveSerial = getWisserveSerial();
                string groupName = getGroupName();
                string groupKey = getGroupKey();
                try
                {
                    reply = cmdObj.getMessageList(string.Empty, dev.Model, dev.SerialNumber, serverName, path, port, wisserveSerial, groupName, groupKey, ref success);
                }
                catch (Exception ex)
                {
                    messages = null;
                    throw ex;
                }
                for (int i = 0; i < reply.Count; i++)
                {
                    Message item = reply[i];
                    messages.Add(item);
                }
                reply.Clear();
                devIndex++;
            }
            return messages;
        }

        /// <summary>
        /// Fetches the messages of the one device given by model and serial.
        /// </summary>
        private List<Message> getMessageForDevice(string dev, string serialNum, ref Command cmdObj)
        {
            List<Message> messages = new List<Message>();
            bool success = false;
            List<Message> reply = null;
            string serverName = getServerName();
            string path = getPath();
            string port = getPort();
            string wisserveSerial = getWisserveSerial();
            string groupName = getGroupName();
            string groupKey = getGroupKey();
            try
            {
                reply = cmdObj.getMessageList(string.Empty, dev, serialNum, serverName, path, port, wisserveSerial, groupName, groupKey, ref success);
            }
            catch (Exception ex)
            {
                messages = null;
                throw ex;
            }
            for (int i = 0; i < reply.Count; i++)
            {
                Message item = reply[i];
                messages.Add(item);
            }
            reply.Clear();
            return messages;
        }

        /// <summary>
        /// A null device list gives null, which leaves mLstMsg null. An empty serial fetches
        /// messages for every listed device. Otherwise only the device with that model and serial
        /// is asked, whatever lstDev holds.
        /// </summary>
        private List<Message> getMessageListFromServer(List<device> lstDev, string devModel, string serialNum)
        {
            if (lstDev == null)
            {
                return null;
            }
            List<Message> messages = null;
            if (serialNum == string.Empty)
            {
                messages = getMessageForAll(lstDev, ref mCmdObj);
            }
            else
            {
                messages = getMessageForDevice(devModel, serialNum, ref mCmdObj);
            }
            return messages;
        }

        /// <summary>
        /// Picks a message box caption and strips the tag from exMsg. Example: "NETWORK_ERR#Timed
        /// out" gives the caption "Network Error" and leaves exMsg as "Timed out".
        /// "CONNECTION_ERR#Refused" gives "Connection Error" and "Refused". Text with neither tag
        /// stays as it is and gets "Verify Error". When both tags appear, the network tag wins.
        /// </summary>
        private string indicateHeader(ref string exMsg)
        {
            string result = "Error";
            if (exMsg.Contains("CONNECTION_ERR#") || exMsg.Contains("NETWORK_ERR#"))
            {
                if (exMsg.Contains("NETWORK_ERR#"))
                {
                    result = "Network Error";
                    // Cuts after the first '#' anywhere in the text, so a '#' that comes before
                    // the tag moves the cut point.
                    exMsg = exMsg.Substring(exMsg.IndexOf("#") + 1);
                }
                else if (exMsg.Contains("CONNECTION_ERR#"))
                {
                    result = "Connection Error";
                    exMsg = exMsg.Substring(exMsg.IndexOf("#") + 1);
                }
            }
            else
            {
                result = "Verify Error";
            }
            return result;
        }

        /// <summary>
        /// Clears the old lists in place, fetches devices, resets progress, then fetches messages.
        /// If the device fetch throws, mLstDev stays the old list, now emptied, and mLstMsg is
        /// empty too, so a rebuilt tree shows nothing. Errors go to the caller.
        /// </summary>
        private void refreshInfomation(string deviceModel, string serialNumber)
        {
            if (mLstDev != null)
            {
                mLstDev.Clear();
            }
            if (mLstMsg != null)
            {
                mLstMsg.Clear();
            }
            try
            {
                mLstDev = getDeviceListFromServer(deviceModel, serialNumber);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            clearProcessStatus();
            try
            {
                mLstMsg = getMessageListFromServer(mLstDev, deviceModel, serialNumber);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private void clientFrm_Load(object sender, EventArgs e)
        {
            Text = ProgramName;
            initialDeviceTreeView();
            clearProcessStatus();
            refreshMainMenu();

            // Must exist before any server call. The callbacks let Command drive this form's
            // progress bar and status label, and Tag lets Command reach this form.
            mCmdObj = new Command(updateProgressbar, showProgressBar, hideProgressBar, progressStep, progressSpeed, waitProgress, updateLbl, stopProgress);
            mCmdObj.Tag = this;
            string serverName = getServerName();
            // A missing server name or port stops the load before any request. The tree is then
            // empty, but the Command object is already built, so Settings and Refresh still work
            // afterwards.
            if (serverName == string.Empty)
            {
                return;
            }
            string path = getPath();
            if (path == string.Empty)
            {
                return;
            }
            string port = getPort();
            if (port == string.Empty)
            {
                return;
            }
            string deviceModel = getDeviceModel();
            string deviceSerial = getDeviceSerial();
            // Queries the server with the DeviceModel property and the serial filter box.
            try
            {
                refreshInfomation(deviceModel, deviceSerial);
            }
            catch (Exception ex)
            {
                // Errors from the server fetch are shown with a caption from indicateHeader;
                // errors while building the tree, below, get a plain "Error" caption.
                string exMsg = ex.Message;
                string caption = indicateHeader(ref exMsg);
                MessageBox.Show(exMsg, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                clearProcessStatus();
                refreshMainMenu();
                return;
            }
            string deviceName = getDeviceName();
            try
            {
                refreshTreeview(deviceName, deviceSerial);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            clearProcessStatus();
            refreshMainMenu();
        }

        private void tspBtnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Splits mLstMsg by direction. "DEVICE" keeps messages whose destination is UTIL, in any
        /// letter case. "UTIL" keeps messages whose source is UTIL. Any other value, null included,
        /// gives an empty list. Throws if mLstMsg is null.
        /// </summary>
        private List<Message> getMessage(string direction)
        {
            List<Message> list = new List<Message>();
            for (int i = 0; i < mLstMsg.Count; i++)
            {
                Message msg = mLstMsg[i];
                if (direction != null)
                {
                    if (!(direction == "DEVICE"))
                    {
                        if (!(direction == "UTIL"))
                        {
                            continue;
                        }
                        if (msg.Source.ToUpper() != "UTIL")
                        {
                            continue;
                        }
                    }
                    else if (!(msg.destination.ToUpper() == "UTIL"))
                    {
                        continue;
                    }
                    list.Add(msg);
                }
            }
            return list;
        }

        /// <summary>
        /// The callers filter per device, by source or by destination.
        /// </summary>
        private List<Message> getMessageInformation(string direction, string serialNumber)
        {
            return getMessage(direction);
        }

        /// <summary>
        /// Returns the second ':'-field of each comma-separated entry, which is the save name.
        /// Example: "f1.bin:fw.bin:400:1A2B,c1.cfg:set.cfg:80:0F" gives { "fw.bin", "set.cfg" }.
        /// Every non-empty entry must contain a ':', or fields[1] throws IndexOutOfRangeException. An empty
        /// Attach counts as one empty entry.
        /// </summary>
        private string[] extractAttachInfo(string attachInfo)
        {
            string[] entries = null;
            string[] fields = null;
            char[] entrySeparator = new char[1] { ',' };
            char[] fieldSeparator = new char[1] { ':' };
            // Split keeps empty entries, so "a:b:1:2," yields a second, empty entry with an empty
            // save name.
            entries = attachInfo.Split(entrySeparator);
            string[] saveNames = new string[entries.Length];
            for (int i = 0; i < entries.Length; i++)
            {
                string entry = entries[i];
                fields = entry.Split(fieldSeparator);
                string saveName = (entry == string.Empty) ? string.Empty : fields[1];
                saveNames[i] = saveName;
            }
            return saveNames;
        }

        /// <summary>
        /// Builds plain nodes with no Name, Tag or image, so clicks on them are classed as NONE.
        /// Status is compared case-sensitively, and a status other than "PENDING" or "SENT" leaves
        /// the title text empty.
        /// </summary>
        private void refreshTreeview()
        {
            List<Message> inboxMessages = null;
            List<Message> outboxMessages = null;
            trvDevInfo.Nodes.Clear();
            for (int i = 0; i < mLstDev.Count; i++)
            {
                TreeNode deviceNode = new TreeNode();
                TreeNode inboxNode = new TreeNode();
                TreeNode outboxNode = new TreeNode();
                inboxNode.Text = "Inbox";
                outboxNode.Text = "Outbox";
                device dev = mLstDev[i];
                deviceNode.Text = dev.Name + "(" + dev.SerialNumber + ")";
                inboxMessages = getMessageInformation("DEVICE", dev.SerialNumber);
                outboxMessages = getMessageInformation("UTIL", dev.SerialNumber);
                for (int j = 0; j < inboxMessages.Count; j++)
                {
                    Message msg = inboxMessages[j];
                    if (!(dev.SerialNumber == msg.Source))
                    {
                        continue;
                    }
                    string nodeText = string.Empty;
                    TreeNode titleNode = new TreeNode();
                    if (msg.Status == "PENDING")
                    {
                        nodeText = msg.Title + ": PENDING";
                    }
                    else if (msg.Status == "SENT")
                    {
                        nodeText = msg.Title + ": " + msg.LastUpdate;
                    }
                    titleNode.Text = nodeText;
                    string[] saveNames = extractAttachInfo(msg.Attach);
                    for (int k = 0; k < saveNames.Length; k++)
                    {
                        TreeNode attachNode = new TreeNode();
                        attachNode.Text = "Attach: " + saveNames[k];
                        titleNode.Nodes.Add(attachNode);
                    }
                    inboxNode.Nodes.Add(titleNode);
                }
                for (int l = 0; l < outboxMessages.Count; l++)
                {
                    Message msg = outboxMessages[l];
                    if (!(msg.destination == dev.SerialNumber))
                    {
                        continue;
                    }
                    string nodeText = string.Empty;
                    TreeNode titleNode = new TreeNode();
                    if (msg.Status == "PENDING")
                    {
                        nodeText = msg.Title + ": PENDING";
                    }
                    else if (msg.Status == "SENT")
                    {
                        nodeText = msg.Title + ": " + msg.LastUpdate;
                    }
                    titleNode.Text = nodeText;
                    string[] saveNames = extractAttachInfo(msg.Attach);
                    for (int m = 0; m < saveNames.Length; m++)
                    {
                        TreeNode attachNode = new TreeNode();
                        attachNode.Text = "Attach: " + saveNames[m];
                        titleNode.Nodes.Add(attachNode);
                    }
                    outboxNode.Nodes.Add(titleNode);
                }
                deviceNode.Nodes.Add(inboxNode);
                deviceNode.Nodes.Add(outboxNode);
                trvDevInfo.Nodes.Add(deviceNode);
            }
        }

        /// <summary>
        /// Builds one device subtree, with the description, inbox and outbox nodes as the device
        /// node's children in that order. Inbox titles come from DEVICE-direction messages whose
        /// Source is this serial. Outbox titles come from UTIL-direction messages whose destination
        /// is this serial. Each title node's Tag holds its Message, which delete and download read
        /// back.
        /// </summary>
        private TreeNode getDevNodeInfo(device nDev)
        {
            List<Message> inboxMessages = null;
            List<Message> outboxMessages = null;
            TreeNode deviceNode = new TreeNode();
            deviceNode.Name = cDeviceNodeName;
            deviceNode.SelectedImageIndex = (int)IMAGE_INDEX.DEVICE_INDEX;
            deviceNode.ImageIndex = (int)IMAGE_INDEX.DEVICE_INDEX;
            TreeNode descriptionNode = new TreeNode();
            descriptionNode.Name = cDescriptionName;
            descriptionNode.SelectedImageIndex = (int)IMAGE_INDEX.DESCRIPTION_INDEX;
            descriptionNode.ImageIndex = (int)IMAGE_INDEX.DESCRIPTION_INDEX;
            TreeNode inboxNode = new TreeNode();
            inboxNode.Name = cInboxNodeName;
            inboxNode.SelectedImageIndex = (int)IMAGE_INDEX.INBOX_INDEX;
            inboxNode.ImageIndex = (int)IMAGE_INDEX.INBOX_INDEX;
            TreeNode outboxNode = new TreeNode();
            outboxNode.Name = cOutboxNodeName;
            outboxNode.SelectedImageIndex = (int)IMAGE_INDEX.OUTBOX_INDEX;
            outboxNode.ImageIndex = (int)IMAGE_INDEX.OUTBOX_INDEX;
            deviceNode.Text = nDev.Name + "(" + nDev.SerialNumber + ")";
            inboxNode.Text = cInboxText;
            outboxNode.Text = cOutboxTex;
            descriptionNode.Text = "DESCRIPTION: " + nDev.Description;
            inboxMessages = getMessageInformation("DEVICE", nDev.SerialNumber);
            outboxMessages = getMessageInformation("UTIL", nDev.SerialNumber);
            for (int i = 0; i < inboxMessages.Count; i++)
            {
                Message msg = inboxMessages[i];
                if (!(nDev.SerialNumber == msg.Source))
                {
                    continue;
                }
                string nodeText = string.Empty;
                TreeNode titleNode = new TreeNode();
                titleNode.SelectedImageIndex = (int)IMAGE_INDEX.MSG_INDEX;
                titleNode.ImageIndex = (int)IMAGE_INDEX.MSG_INDEX;
                titleNode.Name = cTitleNodeName;
                // Status is upper-cased first, so "pending" and "Sent" both match; any other
                // status leaves the title text empty.
                if (msg.Status.ToUpper() == "PENDING")
                {
                    nodeText = msg.Title + ": Pending";
                }
                else if (msg.Status.ToUpper() == "SENT")
                {
                    nodeText = msg.Title + ": " + msg.LastUpdate;
                }
                titleNode.Text = nodeText;
                titleNode.Tag = msg;
                // Attach nodes are added in the order of the Attach entries. An attach node's
                // Index therefore equals its entry index, which downloadSelectedMsgProcess relies
                // on.
                string[] saveNames = extractAttachInfo(msg.Attach);
                for (int j = 0; j < saveNames.Length; j++)
                {
                    TreeNode attachNode = new TreeNode();
                    attachNode.NodeFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Italic);
                    attachNode.SelectedImageIndex = (int)IMAGE_INDEX.ATTACH_INDEX;
                    attachNode.ImageIndex = (int)IMAGE_INDEX.ATTACH_INDEX;
                    attachNode.Name = cAttachNodeName;
                    attachNode.Text = "ATTACH: " + saveNames[j];
                    titleNode.Nodes.Add(attachNode);
                }
                inboxNode.Nodes.Add(titleNode);
            }
            for (int k = 0; k < outboxMessages.Count; k++)
            {
                Message msg = outboxMessages[k];
                if (!(msg.destination == nDev.SerialNumber))
                {
                    continue;
                }
                string nodeText = string.Empty;
                TreeNode titleNode = new TreeNode();
                titleNode.SelectedImageIndex = (int)IMAGE_INDEX.MSG_INDEX;
                titleNode.ImageIndex = (int)IMAGE_INDEX.MSG_INDEX;
                titleNode.Name = cTitleNodeName;
                if (msg.Status.ToUpper() == "PENDING")
                {
                    nodeText = msg.Title + ": Pending";
                }
                else if (msg.Status.ToUpper() == "SENT")
                {
                    nodeText = msg.Title + ": " + msg.LastUpdate;
                }
                titleNode.Text = nodeText;
                titleNode.Tag = msg;
                string[] saveNames = extractAttachInfo(msg.Attach);
                for (int l = 0; l < saveNames.Length; l++)
                {
                    TreeNode attachNode = new TreeNode();
                    attachNode.NodeFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Italic);
                    attachNode.Name = cAttachNodeName;
                    attachNode.SelectedImageIndex = (int)IMAGE_INDEX.ATTACH_INDEX;
                    attachNode.ImageIndex = (int)IMAGE_INDEX.ATTACH_INDEX;
                    attachNode.Text = "ATTACH: " + saveNames[l];
                    titleNode.Nodes.Add(attachNode);
                }
                outboxNode.Nodes.Add(titleNode);
            }
            // Adding the description first puts the inbox at child index 1 and the outbox at 2.
            deviceNode.Nodes.Add(descriptionNode);
            deviceNode.Nodes.Add(inboxNode);
            deviceNode.Nodes.Add(outboxNode);
            return deviceNode;
        }

        /// <summary>
        /// Adds a subtree for each device that matches the filters. Both filters empty shows all
        /// devices; one filter set matches that field exactly; both set requires both to match.
        /// Example: name "" and serial "A1" shows only the device whose SerialNumber is "A1". The
        /// device node's Tag holds the device, which UploadSelectFunction reads.
        /// </summary>
        private void refreshTreeview(string name, string serialNumber)
        {
            trvDevInfo.Nodes.Clear();
            for (int i = 0; i < mLstDev.Count; i++)
            {
                device dev = mLstDev[i];
                TreeNode deviceNode = null;
                if (name == string.Empty && serialNumber == string.Empty)
                {
                    deviceNode = getDevNodeInfo(dev);
                }
                else if (name == string.Empty && serialNumber != string.Empty)
                {
                    if (dev.SerialNumber == serialNumber)
                    {
                        deviceNode = getDevNodeInfo(dev);
                    }
                }
                else if (name != string.Empty && serialNumber == string.Empty)
                {
                    if (dev.Name == name)
                    {
                        deviceNode = getDevNodeInfo(dev);
                    }
                }
                else if (name != string.Empty && serialNumber != string.Empty && dev.Name == name && dev.SerialNumber == serialNumber)
                {
                    deviceNode = getDevNodeInfo(dev);
                }
                if (deviceNode != null)
                {
                    deviceNode.Tag = dev;
                    trvDevInfo.Nodes.Add(deviceNode);
                }
            }
        }

        /// <summary>
        /// Nothing is selected after a rebuild, so Create and Delete stay off until a node is
        /// clicked.
        /// </summary>
        private void refreshMainMenu()
        {
            tspBtnDelete.Enabled = false;
            tspBtnCreate.Enabled = false;
            btnRefresh.Select();
            btnRefresh.Focus();
        }

        private void tabInfo_SelectedIndexChanged(object sender, EventArgs e)
        {
            refreshMainMenu();
        }

        /// <summary>
        /// Asks the server for the message behind the selected node. A port that does not parse is
        /// returned as the text "Invalid port number." extractResponseFromGetMessage then reports
        /// that text as a response that does not match the request.
        /// </summary>
        private string getMessage(ref Command cmdObj)
        {
            int portNumber = 0;
            string serverName = getServerName();
            string port = getPort();
            string path = getPath();
            string wisserveSerial = getWisserveSerial();
            string groupName = getGroupName();
            string key = getGroupKey();
            if (!int.TryParse(port, out portNumber))
            {
                return "Invalid port number.";
            }
            UriBuilder uriBuilder = new UriBuilder();
            uriBuilder.Scheme = "http";
            uriBuilder.Host = serverName;
            uriBuilder.Port = portNumber;
            uriBuilder.Path = path;
            // Throws if the selected node has no parent, as a device node does, or if the parent's
            // Tag is not a Message. Both conditions hold when an attach node is selected.
            TreeNode parent = devSelectedNode.selectNode.Parent;
            Message msg = (Message)parent.Tag;
            string source = msg.Source;
            // The message's Source is sent along with the group name and key.
            string messageCommand = cmdObj.getMessageCommand(wisserveSerial, groupName, key, source);
            clearProcessStatus();
            // Starts a 100-step bar before the request. waitProgress, after the response, holds
            // the method until the bar fills.
            updateProgressbar(100);
            updateLbl("", "Connecting to Server.....");
            string response = null;
            try
            {
                response = cmdObj.postRequest("http", serverName, port, path, messageCommand);
            }
            catch (Exception ex)
            {
                uriBuilder = null;
                throw ex;
            }
            waitProgress();
            return response;
        }

        /// <summary>
        /// Checks run in order. A reply without ":GETMSG", or one containing "ERROR:GETMSG", gives
        /// Type 0. "OK:GETMSG" with a count of 0 gives Type 3. Otherwise the response is parsed,
        /// and Type 2 tells downloadPendingProcess to go on to downloadFile with attach, path and
        /// msgInfo filled in.
        /// </summary>
        private guiMessage extractResponseFromGetMessage(string response, string serverPath, ref string[] attach, ref string[] path, ref MessageInfo msgInfo, ref Command cmdObj)
        {
            int fileCount = 0;
            string upperResponse = response.ToUpper();
            if (!upperResponse.Contains(":GETMSG"))
            {
                return new guiMessage
                {
                    Type = 0,
                    Message = "Response from remote server not according to request command.",
                    MessageHeader = "Get Message Error"
                };
            }
            if (upperResponse.Contains("ERROR:GETMSG"))
            {
                return new guiMessage
                {
                    Type = 0,
                    Message = "Cannot get message from server.",
                    MessageHeader = "Get Message Error"
                };
            }
            if (upperResponse.Contains("OK:GETMSG"))
            {
                // Reads exactly one character after the first comma: "OK:GETMSG,2" gives 2, and a
                // two-digit count yields only its first digit.
                string countText = upperResponse.Substring(upperResponse.IndexOf(',') + 1, 1);
                fileCount = Convert.ToInt32(countText);
                if (fileCount == 0)
                {
                    return new guiMessage
                    {
                        Type = 3,
                        Message = "There is no file for this device.",
                        MessageHeader = "Downloading File Information"
                    };
                }
            }
            string[] lines = response.Split(new string[1] { "\r\n<BR>" }, StringSplitOptions.None);
            string firstLineValue = lines[0].Substring(lines[0].IndexOf(',') + 1);
            Convert.ToInt32(firstLineValue);
            lines[0] = "S";
            msgInfo = cmdObj.getMessageInfo(lines);
            updateLbl("", "");
            hideProgressBar();
            char[] attachSeparator = new char[1] { ':' };
            char[] pathSeparator = new char[1] { '/' };
            // Example: serverPath "wis/message.php" splits into {"wis", "message.php"}, and
            // downloadFile uses the first part as the URL prefix.
            attach = msgInfo.Attach.Split(attachSeparator);
            path = serverPath.Split(pathSeparator);
            return new guiMessage
            {
                Type = 2,
                Message = string.Empty,
                MessageHeader = string.Empty
            };
        }

        /// <summary>
        /// mAttach holds the server file name, save name, size and checksum, the last two in hex.
        /// An empty result from the save dialog gives Type 4, which callers skip without a message.
        /// Size is checked before checksum.
        /// </summary>
        private guiMessage downloadFile(string[] mAttach, string[] mPath, MessageInfo msgInfo)
        {
            Managefile managefile = new Managefile();
            string fileName = managefile.saveFile(mAttach[1]);
            managefile = null;
            if (fileName == string.Empty)
            {
                return new guiMessage
                {
                    Type = 4,
                    MessageHeader = "Downloading File Error",
                    Message = "Invalid file name."
                };
            }
            UriBuilder uriBuilder = new UriBuilder();
            uriBuilder.Host = getServerName();
            uriBuilder.Port = Convert.ToInt32(getPort());
            // Example: mPath[0] "wis", msgInfo.Path "up/" and mAttach[0] "f1.bin" give
            // "wis/up/f1.bin". No slash is put between msgInfo.Path and the file name.
            // UriBuilder's scheme defaults to http.
            uriBuilder.Path = mPath[0] + "/" + msgInfo.Path + mAttach[0];
            showProgressBar();
            updateLbl("", "Dowloading file from Server.....");
            updateProgressbar(100);
            DownloadFile downloader = new DownloadFile();
            bool downloaded = downloader.Download(uriBuilder.Uri, fileName, updateLbl);
            if (!downloaded)
            {
                return new guiMessage
                {
                    Type = 0,
                    MessageHeader = "Downloading File Error",
                    Message = "Download failed."
                };
            }
            // Parses base 16 into an int: "400" is 1024 bytes. More than eight hex digits throws
            // OverflowException.
            long expectedSize = Convert.ToInt32(mAttach[2], 16);
            long expectedChecksum = Convert.ToInt32(mAttach[3], 16);
            FileInfo fileInfo = new FileInfo(fileName);
            Errordetection errordetection = new Errordetection();
            long length = fileInfo.Length;
            long checksum = errordetection.checksum32(fileName);
            if (expectedSize != length)
            {
                return new guiMessage
                {
                    Type = 0,
                    MessageHeader = "Downloading File Error",
                    Message = "File size error."
                };
            }
            if (expectedChecksum != checksum)
            {
                return new guiMessage
                {
                    Type = 0,
                    MessageHeader = "Downloading File Error",
                    Message = "Check sum error."
                };
            }
            return new guiMessage
            {
                Type = 1,
                MessageHeader = "Downloading File Information.",
                Message = "Download complete."
            };
        }

        /// <summary>
        /// Uses a three-field Attach: the file name, used both as the save name and as the server
        /// name, then size and checksum in hex.
        /// </summary>
        private guiMessage downloadFile(Message mMsg)
        {
            Managefile managefile = new Managefile();
            string[] attachParts = mMsg.Attach.Split(new char[1] { ':' });
            string fileName = managefile.saveFile(attachParts[0]);
            managefile = null;
            if (fileName == string.Empty)
            {
                return new guiMessage
                {
                    Type = 0,
                    MessageHeader = "Downloading File Error",
                    Message = "Invalid file name."
                };
            }
            UriBuilder uriBuilder = new UriBuilder();
            string path = getPath();
            uriBuilder.Host = getServerName();
            uriBuilder.Port = Convert.ToInt32(getPort());
            // Example: getPath "wis/message.php", Path "up/" and file "f1.bin" give
            // "wis/message.php/up/f1.bin".
            uriBuilder.Path = path + "/" + mMsg.Path + attachParts[0];
            showProgressBar();
            updateLbl("", "Dowloading file from Server.....");
            updateProgressbar(100);
            DownloadFile downloader = new DownloadFile();
            bool downloaded = downloader.Download(uriBuilder.Uri, fileName, updateLbl);
            if (!downloaded)
            {
                return new guiMessage
                {
                    Type = 0,
                    MessageHeader = "Downloading File Error",
                    Message = "Download failed."
                };
            }
            long expectedSize = Convert.ToInt32(attachParts[1], 16);
            long expectedChecksum = Convert.ToInt32(attachParts[2], 16);
            FileInfo fileInfo = new FileInfo(fileName);
            Errordetection errordetection = new Errordetection();
            long length = fileInfo.Length;
            long checksum = errordetection.checksum32(fileName);
            if (expectedSize != length)
            {
                return new guiMessage
                {
                    Type = 0,
                    MessageHeader = "Downloading File Error",
                    Message = "File size error."
                };
            }
            if (expectedChecksum != checksum)
            {
                return new guiMessage
                {
                    Type = 0,
                    MessageHeader = "Downloading File Error",
                    Message = "Check sum error."
                };
            }
            return new guiMessage
            {
                Type = 0,
                MessageHeader = "Downloading File Information.",
                Message = "Download complete."
            };
        }

        /// <summary>
        /// Downloads one Attach entry chosen by index, checks its size and checksum, and returns
        /// Type 1 on success. Example: entry "f1.bin:fw.bin:400:1A2B" with server path "wis" and
        /// Path "up/" offers "fw.bin" in the save dialog and fetches "wis/up/f1.bin". It then
        /// expects 1024 bytes and checksum 0x1A2B, which is 6699.
        /// </summary>
        private guiMessage downloadFile(Message mMsg, int index)
        {
            string fileName = string.Empty;
            Managefile managefile = new Managefile();
            char[] fieldSeparator = new char[1] { ':' };
            char[] entrySeparator = new char[1] { ',' };
            string[] entries = mMsg.Attach.Split(entrySeparator);
            int entryCount = entries.Length;
            if (index > entryCount)
            {
                return new guiMessage
                {
                    Type = 0,
                    MessageHeader = "Downloading File Error",
                    Message = "Check sum error."
                };
            }
            // fields[0] is the file name on the server and fields[1] the name offered in the save
            // dialog. fields[2] and fields[3] are the expected size and checksum in hex.
            string[] fields = entries[index].Split(fieldSeparator);
            fileName = managefile.saveFile(fields[1]);
            if (fileName == string.Empty)
            {
                managefile = null;
                return new guiMessage
                {
                    Type = 4,
                    MessageHeader = "Downloading File Error",
                    Message = "Invalid file name."
                };
            }
            managefile = null;
            UriBuilder uriBuilder = new UriBuilder();
            // Raw server Path without "message.php", unlike getPath, which is used for requests.
            string path = getserverPath();
            string serverName = getServerName();
            string port = getPort();
            uriBuilder.Host = serverName;
            // Non-numeric text throws FormatException.
            uriBuilder.Port = Convert.ToInt32(port);
            uriBuilder.Path = path + "/" + mMsg.Path + fields[0];
            // clearProcessStatus resets the counters and the bar so the 100-step run below starts
            // from zero. It also hides the bar, which updateProgressbar shows again.
            showProgressBar();
            clearProcessStatus();
            updateLbl("", "Dowloading file.....");
            updateProgressbar(100);
            bool downloaded = false;
            DownloadFile downloader = new DownloadFile();
            try
            {
                downloaded = downloader.Download(uriBuilder.Uri, fileName, updateLbl);
            }
            catch (Exception ex)
            {
                uriBuilder = null;
                downloader = null;
                throw ex;
            }
            if (!downloaded)
            {
                uriBuilder = null;
                downloader = null;
                return new guiMessage
                {
                    Type = 0,
                    MessageHeader = "Downloading File Error",
                    Message = "Download failed."
                };
            }
            long expectedSize = Convert.ToInt32(fields[2], 16);
            long expectedChecksum = Convert.ToInt32(fields[3], 16);
            FileInfo fileInfo = null;
            try
            {
                fileInfo = new FileInfo(fileName);
            }
            catch (Exception ex)
            {
                managefile = null;
                uriBuilder = null;
                downloader = null;
                throw ex;
            }
            Errordetection errordetection = new Errordetection();
            long length = fileInfo.Length;
            long checksum = errordetection.checksum32(fileName);
            fileInfo = null;
            errordetection = null;
            // Size is reported before checksum. Only the size branch resets progress here; the
            // callers reset it in both cases.
            if (expectedSize != length || expectedChecksum != checksum)
            {
                if (expectedSize != length)
                {
                    clearProcessStatus();
                    return new guiMessage
                    {
                        Type = 0,
                        MessageHeader = "Downloading File Error",
                        Message = "File size error."
                    };
                }
                if (expectedChecksum != checksum)
                {
                    return new guiMessage
                    {
                        Type = 0,
                        MessageHeader = "Downloading File Error",
                        Message = "Check sum error."
                    };
                }
            }
            return new guiMessage
            {
                Type = 1,
                MessageHeader = "Downloading File Information.",
                Message = "Download complete."
            };
        }

        /// <summary>
        /// Pending download: sends a GETMSG request for the selected message's source, parses the
        /// reply, then downloads. A parse result other than Type 2 is returned unchanged, so errors
        /// and "no file" skip the download.
        /// </summary>
        private guiMessage downloadPendingProcess()
        {
            string response = string.Empty;
            guiMessage result = null;
            string path = getPath();
            string[] attach = null;
            string[] serverPathParts = null;
            MessageInfo msgInfo = null;
            try
            {
                response = getMessage(ref mCmdObj);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            try
            {
                result = extractResponseFromGetMessage(response, path, ref attach, ref serverPathParts, ref msgInfo, ref mCmdObj);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            if (result.Type != 2)
            {
                return result;
            }
            try
            {
                result = downloadFile(attach, serverPathParts, msgInfo);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return result;
        }

        /// <summary>
        /// Precondition: an attach node is selected. Its Index picks the Attach entry of the parent
        /// title node's Message.
        /// </summary>
        private guiMessage downloadSelectedMsgProcess()
        {
            guiMessage result = null;
            TreeNode selectNode = devSelectedNode.selectNode;
            // Position of the attach node under its title node, which matches its entry in the
            // Attach text.
            int index = selectNode.Index;
            Message msg = (Message)selectNode.Parent.Tag;
            try
            {
                result = downloadFile(msg, index);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return result;
        }

        /// <summary>
        /// Chooses the upload by which names are set: config only, firmware only, or both together.
        /// With neither set, no request is made, response stays empty and Type 5 is returned.
        /// </summary>
        private guiMessage uploadProcess(string devName)
        {
            string firmwareName = getFirmwareName();
            string configName = getConfigName();
            string response = string.Empty;
            if (firmwareName == string.Empty && configName != string.Empty)
            {
                try
                {
                    response = uploadFile(configName, devName);
                }
                catch (Exception ex)
                {
                    throw ex;
                }
            }
            else if (firmwareName != string.Empty && configName == string.Empty)
            {
                try
                {
                    response = uploadFile(firmwareName, devName);
                }
                catch (Exception ex)
                {
                    throw ex;
                }
            }
            else if (firmwareName != string.Empty && configName != string.Empty)
            {
                try
                {
                    response = uploadCfgFWFile(configName, firmwareName, devName);
                }
                catch (Exception ex)
                {
                    throw ex;
                }
            }
            // Upper-cased before the checks, so the keywords in server replies match in any letter
            // case.
            response = response.ToUpper();
            if (response == string.Empty)
            {
                return new guiMessage
                {
                    Type = 5,
                    Message = "There is no response from server",
                    MessageHeader = "Server Response"
                };
            }
            // For two or more lines, only WARNING: followed by OK: is recognised, giving Type 3;
            // other multi-line replies reach the default result below. A single line with OK:
            // refreshes the tree from the filter boxes and returns Type 1. A single line with
            // ERROR: gives Type 0.
            string[] lines = response.Split(new string[1] { "\r\n<BR>" }, StringSplitOptions.None);
            if (lines.Length > 1)
            {
                if (lines[0].Contains("WARNING:") && lines[1].Contains("OK:"))
                {
                    return new guiMessage
                    {
                        Type = 3,
                        Message = "There are already file for this device.",
                        MessageHeader = "Uploading File Information"
                    };
                }
            }
            else
            {
                if (lines[0].Contains("OK:"))
                {
                    string deviceName = getDeviceName();
                    string deviceSerial = getDeviceSerial();
                    try
                    {
                        refreshDeviceView(deviceName, deviceSerial);
                    }
                    catch (Exception ex)
                    {
                        throw ex;
                    }
                    return new guiMessage
                    {
                        Type = 1,
                        Message = "Uploading file has been completed.",
                        MessageHeader = "Uploading File Information"
                    };
                }
                if (lines[0].Contains("ERROR:"))
                {
                    return new guiMessage
                    {
                        Type = 0,
                        Message = "Cannot upload file to remote server.",
                        MessageHeader = "Uploading File Error"
                    };
                }
            }
            // Plain guiMessage. UploadSelectFunction shows "Unknown error." for any Type it has no
            // case for.
            return new guiMessage();
        }

        /// <summary>
        /// Runs the pending download with a wait cursor. An exception shows a box with a caption
        /// from indicateHeader. Any result except Type 4 refreshes the tree, then shows its message
        /// with an icon chosen by Type: 1 info, 0 error, 3 warning. Other Types show nothing.
        /// Cursor and progress are restored on every path.
        /// </summary>
        private void DownloadPendingMsgFunction()
        {
            guiMessage guiMessage = null;
            inactiveMouseCursor();
            try
            {
                guiMessage = downloadPendingProcess();
            }
            catch (Exception ex)
            {
                string exMsg = ex.Message;
                string caption = indicateHeader(ref exMsg);
                MessageBox.Show(exMsg, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            // Type 4 skips both the refresh and the message box.
            if (guiMessage != null && guiMessage.Type != 4)
            {
                string deviceName = getDeviceName();
                string deviceSerial = getDeviceSerial();
                refreshDeviceView(deviceName, deviceSerial);
                switch (guiMessage.Type)
                {
                    case 1:
                        MessageBox.Show(guiMessage.Message, guiMessage.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        break;
                    case 0:
                        MessageBox.Show(guiMessage.Message, guiMessage.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        break;
                    case 3:
                        MessageBox.Show(guiMessage.Message, guiMessage.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        break;
                }
            }
            activeMouseCursor();
            clearProcessStatus();
        }

        /// <summary>
        /// Same flow as DownloadPendingMsgFunction, for the selected attach entry.
        /// </summary>
        private void DownloadSelectedMsgFunction()
        {
            guiMessage guiMesg = null;
            inactiveMouseCursor();
            try
            {
                guiMesg = downloadSelectedMsgProcess();
            }
            catch (Exception ex)
            {
                string exMsg = ex.Message;
                string caption = indicateHeader(ref exMsg);
                MessageBox.Show(exMsg, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            if (guiMesg != null && guiMesg.Type != 4)
            {
                string deviceName = getDeviceName();
                string deviceSerial = getDeviceSerial();
                refreshDeviceView(deviceName, deviceSerial);
                switch (guiMesg.Type)
                {
                    case 1:
                        MessageBox.Show(guiMesg.Message, guiMesg.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        break;
                    case 0:
                        MessageBox.Show(guiMesg.Message, guiMesg.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        break;
                    case 3:
                        MessageBox.Show(guiMesg.Message, guiMesg.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        break;
                }
            }
            activeMouseCursor();
            clearProcessStatus();
        }

        /// <summary>
        /// An attach node downloads that entry. A device node or the inbox node runs a pending
        /// download. The outbox node and other kinds do nothing.
        /// </summary>
        private void tsBtnDownload_Click(object sender, EventArgs e)
        {
            if (devSelectedNode.nodeType == NODE_SELECT.MSGATTACHNODE)
            {
                DownloadSelectedMsgFunction();
            }
            else if (devSelectedNode.nodeType == NODE_SELECT.DEVICENODE || devSelectedNode.nodeType == NODE_SELECT.MSGBOXNODE)
            {
                if (devSelectedNode.nodeType == NODE_SELECT.MSGBOXNODE)
                {
                    if (devSelectedNode.selectNode.Name == cInboxNodeName)
                    {
                        DownloadPendingMsgFunction();
                    }
                }
                else
                {
                    DownloadPendingMsgFunction();
                }
            }
        }

        /// <summary>
        /// Refetches with the DeviceModel property and the given serial, then rebuilds the tree
        /// filtered by name and serial. Fetch errors clear the tree and show a box with a caption
        /// from indicateHeader; if clearing the tree itself throws, the method returns without the
        /// box. Tree errors clear the tree and show "Error".
        /// </summary>
        private void refreshDeviceView(string devName, string devSerial)
        {
            string deviceModel = getDeviceModel();
            try
            {
                refreshInfomation(deviceModel, devSerial);
            }
            catch (Exception ex)
            {
                string exMsg = ex.Message;
                string caption = indicateHeader(ref exMsg);
                stopProgress();
                try
                {
                    trvDevInfo.Nodes.Clear();
                }
                catch
                {
                    return;
                }
                MessageBox.Show(exMsg, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                clearProcessStatus();
                return;
            }
            try
            {
                refreshTreeview(devName, devSerial);
            }
            catch (Exception ex)
            {
                stopProgress();
                trvDevInfo.Nodes.Clear();
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            clearProcessStatus();
        }

        /// <summary>
        /// Deletes one message and, on success, refreshes the tree from the filter boxes and
        /// confirms. Every path ends by restoring the cursor and clearing progress.
        /// </summary>
        private void DeleteSelectFunction(string msgID)
        {
            bool deleted = false;
            inactiveMouseCursor();
            try
            {
                deleted = deleteMessage(msgID);
            }
            catch (Exception ex)
            {
                string exMsg = ex.Message;
                string caption = indicateHeader(ref exMsg);
                stopProgress();
                MessageBox.Show(exMsg, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                activeMouseCursor();
                clearProcessStatus();
                return;
            }
            clearProcessStatus();
            if (deleted)
            {
                string deviceName = getDeviceName();
                string deviceSerial = getDeviceSerial();
                try
                {
                    refreshDeviceView(deviceName, deviceSerial);
                }
                catch (Exception ex)
                {
                    string exMsg = ex.Message;
                    string caption = indicateHeader(ref exMsg);
                    stopProgress();
                    MessageBox.Show(exMsg, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    activeMouseCursor();
                    clearProcessStatus();
                    return;
                }
                MessageBox.Show("Deleting message have been completed.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
            activeMouseCursor();
            clearProcessStatus();
        }

        /// <summary>
        /// For a title node, deletes the message in its Tag after confirmation. For a box node, the
        /// question's wording is picked by the node's Name, and OK deletes all its title nodes. A
        /// box whose Name matches neither keeps Cancel and does nothing.
        /// </summary>
        private void tspBtnDelete_Click(object sender, EventArgs e)
        {
            if (devSelectedNode.nodeType == NODE_SELECT.MSGTITLENODE)
            {
                DialogResult dialogResult = MessageBox.Show("Are you sure you want to delete this message?", "Question", MessageBoxButtons.OKCancel, MessageBoxIcon.Question);
                if (dialogResult == DialogResult.OK)
                {
                    Message msg = (Message)devSelectedNode.selectNode.Tag;
                    DeleteSelectFunction(msg.ID);
                }
            }
            else if (devSelectedNode.nodeType == NODE_SELECT.MSGBOXNODE)
            {
                DialogResult dialogResult = DialogResult.Cancel;
                if (devSelectedNode.selectNode.Name == cInboxNodeName)
                {
                    dialogResult = MessageBox.Show("Are you sure you want to delete all message from INBOX?", "Question", MessageBoxButtons.OKCancel, MessageBoxIcon.Question);
                }
                else if (devSelectedNode.selectNode.Name == cOutboxNodeName)
                {
                    dialogResult = MessageBox.Show("Are you sure you want to delete all message from OUTBOX?", "Question", MessageBoxButtons.OKCancel, MessageBoxIcon.Question);
                }
                if (dialogResult == DialogResult.OK)
                {
                    deleteAllMsgSelection();
                }
            }
        }

        /// <summary>
        /// Returns the property, or empty when it is empty. uploadProcess takes empty to mean that
        /// file was not chosen.
        /// </summary>
        private string getFirmwareName()
        {
            string result = string.Empty;
            if (FirmwareName != string.Empty)
            {
                result = FirmwareName;
            }
            return result;
        }

        private string getConfigName()
        {
            string result = string.Empty;
            if (ConfigName != string.Empty)
            {
                result = ConfigName;
            }
            return result;
        }

        /// <summary>
        /// Sends one file to Command with the "UPGRADE" command and the progress label text.
        /// devSerial is the serial chosen in UploadSelectFunction.
        /// </summary>
        private string uploadFile(string fileName, string devSerial)
        {
            string serverName = getServerName();
            string path = getPath();
            string port = getPort();
            string wisserveSerial = getWisserveSerial();
            string groupName = getGroupName();
            string groupKey = getGroupKey();
            string response = string.Empty;
            try
            {
                response = mCmdObj.upload(serverName, path, port, "UPGRADE", fileName, devSerial, wisserveSerial, groupName, groupKey, "Uploading file.....");
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return response;
        }

        /// <summary>
        /// Same request as uploadFile, but with the config and firmware files together.
        /// </summary>
        private string uploadCfgFWFile(string cfg, string fw, string devSerial)
        {
            string serverName = getServerName();
            string path = getPath();
            string port = getPort();
            string wisserveSerial = getWisserveSerial();
            string groupName = getGroupName();
            string groupKey = getGroupKey();
            string response = string.Empty;
            try
            {
                response = mCmdObj.upload(serverName, path, port, "UPGRADE", cfg, fw, devSerial, wisserveSerial, groupName, groupKey, "Uploading file.....");
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return response;
        }

        /// <summary>
        /// Reads the serial from the text of a selected top-level device node. Example:
        /// "Pump(SN01)" gives "SN01". Text with '(' but no ')' after it makes Remove throw. Returns
        /// empty when no device node is selected.
        /// </summary>
        private string getDevFromTreeview()
        {
            string nodeText = string.Empty;
            TreeView treeView = trvDevInfo;
            for (int i = 0; i < treeView.Nodes.Count; i++)
            {
                if (treeView.Nodes[i].IsSelected)
                {
                    string name = treeView.Nodes[i].Name;
                    if (name == cDeviceNodeName)
                    {
                        nodeText = treeView.Nodes[i].Text;
                        if (nodeText.Contains("("))
                        {
                            nodeText = nodeText.Substring(nodeText.IndexOf("(") + 1);
                            nodeText = nodeText.Remove(nodeText.IndexOf(")"));
                            return nodeText;
                        }
                    }
                }
            }
            return string.Empty;
        }

        /// <summary>
        /// Finds the first selected depth-two node named as a title and returns its Message ID, or
        /// empty if there is none.
        /// </summary>
        private string getMsgFromTreeview()
        {
            TreeView treeView = trvDevInfo;
            for (int i = 0; i < treeView.Nodes.Count; i++)
            {
                TreeNode deviceNode = treeView.Nodes[i];
                for (int j = 0; j < deviceNode.Nodes.Count; j++)
                {
                    TreeNode boxNode = deviceNode.Nodes[j];
                    for (int k = 0; k < boxNode.Nodes.Count; k++)
                    {
                        TreeNode titleNode = boxNode.Nodes[k];
                        if (!titleNode.IsSelected || !(titleNode.Name == cTitleNodeName))
                        {
                            continue;
                        }
                        Message msg = (Message)titleNode.Tag;
                        return msg.ID;
                    }
                }
            }
            return string.Empty;
        }

        /// <summary>
        /// Collects the ID of every child of the selected box node; each child's Tag must be a
        /// Message. An empty box gives an empty array, for which deleteMessage shows its prompt and
        /// returns false.
        /// </summary>
        private void deleteAllMsgSelection()
        {
            TreeNode selectNode = devSelectedNode.selectNode;
            // One slot per child, filled in order, so count always equals the loop index.
            string[] msgIDs = new string[selectNode.Nodes.Count];
            int count = 0;
            bool deleted = false;
            for (int i = 0; i < selectNode.Nodes.Count; i++)
            {
                TreeNode titleNode = selectNode.Nodes[i];
                Message msg = (Message)titleNode.Tag;
                msgIDs[count++] = msg.ID;
            }
            inactiveMouseCursor();
            try
            {
                deleted = deleteMessage(msgIDs);
            }
            catch (Exception ex)
            {
                string exMsg = ex.Message;
                string caption = indicateHeader(ref exMsg);
                MessageBox.Show(exMsg, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                activeMouseCursor();
                clearProcessStatus();
                return;
            }
            if (deleted)
            {
                string deviceName = getDeviceName();
                string deviceSerial = getDeviceSerial();
                try
                {
                    refreshDeviceView(deviceName, deviceSerial);
                }
                catch (Exception ex)
                {
                    string exMsg = ex.Message;
                    string caption = indicateHeader(ref exMsg);
                    MessageBox.Show(exMsg, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    activeMouseCursor();
                    clearProcessStatus();
                    return;
                }
                MessageBox.Show("Deleting message have been completed.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
            activeMouseCursor();
            clearProcessStatus();
        }

        /// <summary>
        /// Runs only with an outbox node selected. The names chosen in the dialog are stored in
        /// FirmwareName and ConfigName, where uploadProcess reads them. The upload runs only on OK
        /// with at least one name set.
        /// </summary>
        private void UploadSelectFunction()
        {
            if (devSelectedNode.nodeType != NODE_SELECT.MSGBOXNODE || devSelectedNode.selectNode.Name != cOutboxNodeName)
            {
                return;
            }
            // The outbox node's parent is the device node. The cast fails unless that node's Tag
            // holds a device, which refreshTreeview(name, serial) sets.
            device dev = (device)devSelectedNode.selectNode.Parent.Tag;
            string serialNumber = dev.SerialNumber;
            inactiveMouseCursor();
            frmSelectFile frmSelectFile = null;
            string devModel = getDeviceModel();
            // Model and serial are upper-cased for the dialog.
            frmSelectFile = new frmSelectFile(devModel.ToUpper(), serialNumber.ToUpper());
            DialogResult dialogResult = frmSelectFile.ShowDialog();
            frmSelectFile.Close();
            if (dialogResult == DialogResult.OK && (!(frmSelectFile.FirmwareName == string.Empty) || !(frmSelectFile.ConfigName == string.Empty)))
            {
                FirmwareName = frmSelectFile.FirmwareName;
                ConfigName = frmSelectFile.ConfigName;
                guiMessage guiMessage = null;
                try
                {
                    guiMessage = uploadProcess(serialNumber);
                }
                catch (Exception ex)
                {
                    string exMsg = ex.Message;
                    string caption = indicateHeader(ref exMsg);
                    stopProgress();
                    MessageBox.Show(exMsg, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                }
                // After an exception guiMessage is still null, so only the error box is shown.
                if (guiMessage != null)
                {
                    stopProgress();
                    switch (guiMessage.Type)
                    {
                        case 1:
                            MessageBox.Show(guiMessage.Message, guiMessage.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            break;
                        case 0:
                            MessageBox.Show(guiMessage.Message, guiMessage.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                            break;
                        case 3:
                            MessageBox.Show(guiMessage.Message, guiMessage.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                            break;
                        case 5:
                            MessageBox.Show(guiMessage.Message, guiMessage.MessageHeader, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            break;
                        default:
                            MessageBox.Show("Unknown error.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                            break;
                    }
                }
            }
            frmSelectFile = null;
            activeMouseCursor();
            clearProcessStatus();
        }

        private void tsBtnUpload_Click(object sender, EventArgs e)
        {
            UploadSelectFunction();
        }

        private void updateBtnDeleteMsg(bool enabled)
        {
            if (enabled)
            {
                tspBtnDelete.Enabled = true;
            }
            else
            {
                tspBtnDelete.Enabled = false;
            }
        }

        /// <summary>
        /// Opens a new About window on each click. mAboutFrm keeps the last one so FormClosing can
        /// close it.
        /// </summary>
        private void tspBtnAbout_Click(object sender, EventArgs e)
        {
            mAboutFrm = new frmAbout(ProgramName);
            mAboutFrm.Show();
        }

        private void tspUpdate_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Closes the About window, drops the references, then runs the clearInstance callback.
        /// </summary>
        private void frmClient_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (mAboutFrm != null)
            {
                mAboutFrm.Close();
                mAboutFrm = null;
            }
            if (mCmdObj != null)
            {
                mCmdObj = null;
            }
            if (mLstDev != null)
            {
                mLstDev = null;
            }
            if (mLstMsg != null)
            {
                mLstMsg = null;
            }
            if (mDelegateFunc != null)
            {
                mDelegateFunc();
            }
        }

        /// <summary>
        /// Prefills the dialog with the current settings and copies them back only on OK. The
        /// getters read these properties on each request, so the next server call uses the new
        /// values. The tree is not refetched here.
        /// </summary>
        private void tspBtnSetting_Click(object sender, EventArgs e)
        {
            frmServerSetting frmServerSetting = new frmServerSetting(ServerName, Path, Port, GroupName, GroupKey);
            DialogResult dialogResult = frmServerSetting.ShowDialog();
            if (dialogResult != DialogResult.OK)
            {
                return;
            }
            ServerName = frmServerSetting.Host;
            Port = frmServerSetting.Port;
            Path = frmServerSetting.Path;
            GroupName = frmServerSetting.GroupName;
            GroupKey = frmServerSetting.GroupKey;
        }

        /// <summary>
        /// Blocks the controls for the whole synchronous refresh, then re-enables them and focuses
        /// Refresh.
        /// </summary>
        private void btnRefresh_Click(object sender, EventArgs e)
        {
            string deviceName = getDeviceName();
            string deviceSerial = getDeviceSerial();
            inactiveMouseCursor();
            inactiveControl();
            refreshDeviceView(deviceName, deviceSerial);
            refreshMainMenu();
            activeMouseCursor();
            activeControl();
        }

        /// <summary>
        /// Classifies the first selected node by depth: 0 is a device, 1 a box, 2 a title, 3 an
        /// attach. Any depth-1 child, the description node included, counts as a box. No selection
        /// gives NONE with a null node.
        /// </summary>
        private DEVNODE checkSelectMsg()
        {
            DEVNODE result = default(DEVNODE);
            result.nodeType = NODE_SELECT.NONE;
            result.selectNode = null;
            for (int i = 0; i < trvDevInfo.Nodes.Count; i++)
            {
                TreeNode deviceNode = trvDevInfo.Nodes[i];
                if (deviceNode.IsSelected)
                {
                    result.nodeType = NODE_SELECT.DEVICENODE;
                    result.selectNode = deviceNode;
                    return result;
                }
                for (int j = 0; j < deviceNode.Nodes.Count; j++)
                {
                    TreeNode boxNode = deviceNode.Nodes[j];
                    if (boxNode.IsSelected)
                    {
                        result.selectNode = boxNode;
                        result.nodeType = NODE_SELECT.MSGBOXNODE;
                        return result;
                    }
                    for (int k = 0; k < boxNode.Nodes.Count; k++)
                    {
                        TreeNode titleNode = boxNode.Nodes[k];
                        if (titleNode.IsSelected)
                        {
                            result.selectNode = titleNode;
                            result.nodeType = NODE_SELECT.MSGTITLENODE;
                            return result;
                        }
                        for (int l = 0; l < titleNode.Nodes.Count; l++)
                        {
                            TreeNode attachNode = titleNode.Nodes[l];
                            if (attachNode.IsSelected)
                            {
                                result.selectNode = attachNode;
                                result.nodeType = NODE_SELECT.MSGATTACHNODE;
                                return result;
                            }
                        }
                    }
                }
            }
            return result;
        }

        /// <summary>
        /// Stores the classification, enables Create for device nodes and Delete for title nodes.
        /// </summary>
        private void trvDevInfo_AfterSelect(object sender, TreeViewEventArgs e)
        {
            devSelectedNode = checkSelectMsg();
            switch (devSelectedNode.nodeType)
            {
                case NODE_SELECT.DEVICENODE:
                    tspBtnCreate.Enabled = true;
                    tspBtnDelete.Enabled = false;
                    break;
                case NODE_SELECT.MSGBOXNODE:
                    tspBtnCreate.Enabled = false;
                    tspBtnDelete.Enabled = false;
                    break;
                case NODE_SELECT.MSGTITLENODE:
                    tspBtnCreate.Enabled = false;
                    tspBtnDelete.Enabled = true;
                    break;
                case NODE_SELECT.MSGATTACHNODE:
                    tspBtnCreate.Enabled = false;
                    tspBtnDelete.Enabled = false;
                    break;
                default:
                    tspBtnCreate.Enabled = false;
                    tspBtnDelete.Enabled = false;
                    break;
            }
        }

        /// <summary>
        /// Sets the selection first, because a right click does not by itself select a node in a
        /// TreeView. The kind comes from the node's Name. A device enables neither button. The
        /// inbox enables Delete when it has children, and the outbox does the same and also enables
        /// Create. A title enables Delete. Attach and anything else enable nothing.
        /// </summary>
        private void trvDevInfo_NodeMouseClick(object sender, TreeNodeMouseClickEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                trvDevInfo.SelectedNode = e.Node;
            }
            else if (e.Button == MouseButtons.Left)
            {
                trvDevInfo.SelectedNode = e.Node;
            }
            // The kind is set below from the node's Name; other handlers read both fields.
            devSelectedNode.selectNode = trvDevInfo.SelectedNode;
            string name;
            if ((name = trvDevInfo.SelectedNode.Name) != null)
            {
                if (!(name == cDeviceNodeName))
                {
                    if (!(name == cInboxNodeName))
                    {
                        if (!(name == cOutboxNodeName))
                        {
                            if (!(name == cTitleNodeName))
                            {
                                if (name == cAttachNodeName)
                                {
                                    devSelectedNode.nodeType = NODE_SELECT.MSGATTACHNODE;
                                    tspBtnDelete.Enabled = false;
                                    tspBtnCreate.Enabled = false;
                                }
                                else
                                {
                                    devSelectedNode.nodeType = NODE_SELECT.NONE;
                                    tspBtnDelete.Enabled = false;
                                    tspBtnCreate.Enabled = false;
                                }
                            }
                            else
                            {
                                devSelectedNode.nodeType = NODE_SELECT.MSGTITLENODE;
                                tspBtnCreate.Enabled = false;
                                tspBtnDelete.Enabled = true;
                            }
                        }
                        else
                        {
                            devSelectedNode.nodeType = NODE_SELECT.MSGBOXNODE;
                            if (devSelectedNode.selectNode.Nodes.Count > 0)
                            {
                                tspBtnDelete.Enabled = true;
                            }
                            else
                            {
                                tspBtnDelete.Enabled = false;
                            }
                            // Create is offered only on the outbox, the one selection
                            // UploadSelectFunction accepts.
                            tspBtnCreate.Enabled = true;
                        }
                    }
                    else
                    {
                        devSelectedNode.nodeType = NODE_SELECT.MSGBOXNODE;
                        if (devSelectedNode.selectNode.Nodes.Count > 0)
                        {
                            tspBtnDelete.Enabled = true;
                        }
                        else
                        {
                            tspBtnDelete.Enabled = false;
                        }
                        tspBtnCreate.Enabled = false;
                    }
                }
                else
                {
                    devSelectedNode.nodeType = NODE_SELECT.DEVICENODE;
                    tspBtnCreate.Enabled = false;
                    tspBtnDelete.Enabled = false;
                }
            }
            else
            {
                devSelectedNode.nodeType = NODE_SELECT.NONE;
                tspBtnDelete.Enabled = false;
                tspBtnCreate.Enabled = false;
            }
            if (e.Button == MouseButtons.Right)
            {
                // Cursor.Position is in screen coordinates, which ContextMenuStrip.Show(Point)
                // expects. The inbox menu appears only when the inbox has messages. The outbox
                // menu appears even when it is empty, so Create stays reachable.
                Point position = Cursor.Position;
                switch (devSelectedNode.nodeType)
                {
                    case NODE_SELECT.DEVICENODE:
                        break;
                    case NODE_SELECT.MSGBOXNODE:
                        if (devSelectedNode.selectNode.Name == cInboxNodeName)
                        {
                            if (devSelectedNode.selectNode.Nodes.Count > 0)
                            {
                                ctmInboxMsg.Show(position);
                            }
                        }
                        else if (devSelectedNode.selectNode.Name == cOutboxNodeName)
                        {
                            ctmOutboxMsg.Show(position);
                        }

                        break;
                    case NODE_SELECT.MSGTITLENODE:
                        ctmMsgTitle.Show(position);
                        break;
                    case NODE_SELECT.MSGATTACHNODE:
                        ctmDown.Show(position);
                        break;
                }
            }
        }

        /// <summary>
        /// Acts only when the stored selection is a title node; its Tag holds the Message to
        /// delete.
        /// </summary>
        private void deleteTsmTitleMsg_Click(object sender, EventArgs e)
        {
            if (devSelectedNode.nodeType != NODE_SELECT.MSGTITLENODE)
            {
                return;
            }
            Message msg = (Message)devSelectedNode.selectNode.Tag;
            DialogResult dialogResult = MessageBox.Show("Are you sure you want to delete message?", "Question", MessageBoxButtons.OKCancel, MessageBoxIcon.Question);
            if (dialogResult == DialogResult.OK)
            {
                DeleteSelectFunction(msg.ID);
            }
        }

        private void cancelTsmTitleMsg_Click(object sender, EventArgs e)
        {
            ctmMsgTitle.Close();
        }

        /// <summary>
        /// No kind check here. This menu is shown only for a non-empty inbox node, which then stays
        /// in devSelectedNode.
        /// </summary>
        private void deleteAllTsmInboxMsg_Click(object sender, EventArgs e)
        {
            DialogResult dialogResult = MessageBox.Show("Are you sure you want to delete all message in INBOX?", "Question", MessageBoxButtons.OKCancel, MessageBoxIcon.Question);
            if (dialogResult == DialogResult.OK)
            {
                deleteAllMsgSelection();
            }
        }

        private void cancelTsmInboxMsg_Click(object sender, EventArgs e)
        {
            ctmInboxMsg.Close();
        }

        private void uploadTsmUpDown_Click(object sender, EventArgs e)
        {
            UploadSelectFunction();
        }

        /// <summary>
        /// Accepts device or box nodes and runs the pending download.
        /// </summary>
        private void downloadTsmUpDown_Click(object sender, EventArgs e)
        {
            if (devSelectedNode.nodeType != NODE_SELECT.DEVICENODE && devSelectedNode.nodeType != NODE_SELECT.MSGBOXNODE)
            {
                return;
            }
            DownloadPendingMsgFunction();
        }

        private void cancelTsmUpDown_Click(object sender, EventArgs e)
        {
            ctmUpDown.Close();
        }

        /// <summary>
        /// Passes on only with a device node selected; UploadSelectFunction then checks the
        /// selection again itself.
        /// </summary>
        private void uploadTsmUpload_Click(object sender, EventArgs e)
        {
            if (devSelectedNode.nodeType != NODE_SELECT.DEVICENODE)
            {
                return;
            }
            UploadSelectFunction();
        }

        private void cancelTsmUpload_Click(object sender, EventArgs e)
        {
            ctmUp.Close();
        }

        private void cancelTsmDownload_Click(object sender, EventArgs e)
        {
            ctmDown.Close();
        }

        /// <summary>
        /// For an attach node the grandparent is the box. In the inbox, a PENDING message, in any
        /// letter case, goes through the GETMSG pending download. Other inbox messages and every
        /// outbox message download the chosen entry by index.
        /// </summary>
        private void downloadTsmDownload_Click(object sender, EventArgs e)
        {
            if (devSelectedNode.nodeType != NODE_SELECT.MSGATTACHNODE)
            {
                return;
            }
            TreeNode boxNode = devSelectedNode.selectNode.Parent.Parent;
            if (boxNode.Name == cInboxNodeName)
            {
                TreeNode titleNode = devSelectedNode.selectNode.Parent;
                Message msg = (Message)titleNode.Tag;
                if (msg.Status.ToUpper() == "PENDING")
                {
                    DownloadPendingMsgFunction();
                }
                else
                {
                    DownloadSelectedMsgFunction();
                }
            }
            else if (boxNode.Name == cOutboxNodeName)
            {
                DownloadSelectedMsgFunction();
            }
        }

        private void uploadTsmOutboxMsg_Click(object sender, EventArgs e)
        {
            UploadSelectFunction();
        }

        /// <summary>
        /// Same as the inbox version, for the outbox node.
        /// </summary>
        private void deleteAllTsmOutboxMsg_Click(object sender, EventArgs e)
        {
            DialogResult dialogResult = MessageBox.Show("Are you sure you want to delete all message from OUTBOX?", "Question", MessageBoxButtons.OKCancel, MessageBoxIcon.Question);
            if (dialogResult == DialogResult.OK)
            {
                deleteAllMsgSelection();
            }
        }

        private void cancelTsmOutboxMsg_Click(object sender, EventArgs e)
        {
            ctmOutboxMsg.Close();
        }

        /// <summary>
        /// Enables the form held in Tag again, then clears Tag so the finalizer does not repeat it.
        /// </summary>
        private void frmClient_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (Tag != null)
            {
                Form form = (Form)Tag;
                form.Enabled = true;
                Tag = null;
            }
        }
    }
}
