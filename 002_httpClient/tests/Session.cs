/*
 * Sets up one UI test: a Python web server script started on a free loopback port with a fresh
 * temporary data folder, and a remote-config window driven and read through reflection. Stub and
 * Seed run the same script with other commands to fill that folder before or during a test. Open
 * starts a 50 ms timer whose Answer handler fills in and closes each modal form using SavePath,
 * SelectFiles and Settings, and logs message boxes in Boxes. Those fields must be set before the
 * action that opens the matching dialog. Field, Click, Select and Tree need Open first, since
 * Window stays null until then.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Windows.Forms;

namespace httpClient.Tests
{
    /// <summary>
    /// One test's world: the stand-in web server (stubs/webserver/server.py) on a free port with
    /// its own data folder, the remote-config window opened the way the program opens it, and a
    /// timer that answers the modal boxes and dialogs that the window shows.
    /// </summary>
    sealed class Session : IDisposable
    {
        const BindingFlags Private = BindingFlags.NonPublic | BindingFlags.Instance;
        /// <summary>
        /// A unique folder per session, deleted recursively in Dispose.
        /// </summary>
        public readonly string Data = Path.Combine(Path.GetTempPath(), "rc-" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Chosen even when serve is false; Open uses it when no port is passed.
        /// </summary>
        public readonly int Port = FreePort();
        /// <summary>
        /// Each message box adds "title: text", in the order the boxes were shown.
        /// </summary>
        public readonly List<string> Boxes = new List<string>();
        public readonly Form Main = new Form();
        public string SavePath;
        /// <summary>
        /// Index 0 is typed into txtConfig and index 1 into txtFirmware.
        /// </summary>
        public string[] SelectFiles;
        /// <summary>
        /// Indexes 0, 1 and 2 go to txtPort, txtGroupName and txtGroupKey.
        /// </summary>
        public string[] Settings;
        /// <summary>
        /// Set when the callback passed to client.Run is invoked.
        /// </summary>
        public bool Cleared;
        public frmClient Window;
        Process server;
        Timer timer;

        public Session(bool serve = true)
        {
            Directory.CreateDirectory(Data);
            // Without a server, only the folder exists and Dispose skips killing a process.
            if (!serve)
            {
                return;
            }
            server = Process.Start(Python("serve", "--port", Port.ToString(), "--data", Data));
            // Reads stderr asynchronously so a full error pipe cannot stall the server.
            server.BeginErrorReadLine();
            // ReadLine blocks until the server's first output line; null at end of stream becomes
            // "" so the assert fails with a message.
            Assert((server.StandardOutput.ReadLine() ?? "").StartsWith("listening"), "server did not start");
        }

        public static int FreePort()
        {
            // Probes upward from 59999 with no upper bound; a port whose Start throws is skipped,
            // so if 59999 is taken, 60000 is tried.
            for (int port = 59999; ; port++)
            {
                try
                {
                    TcpListener listener = new TcpListener(IPAddress.Loopback, port);
                    listener.Start();
                    // Released at once so the server can bind it.
                    listener.Stop();
                    return port;
                }
                catch (SocketException)
                {
                }
            }
        }

        static ProcessStartInfo Python(params string[] args)
        {
            string dir = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(dir, "stubs/webserver/server.py")))
            {
                // GetDirectoryName of "/a/b/" returns "/a/b", so without the trim the walk would
                // not move up.
                dir = Path.GetDirectoryName(dir.TrimEnd('/'));
            }
            // Each argument is quoted so values with spaces, such as "Pump A:SN001:CL27:Station
            // one", stay one argument.
            string line = "\"" + Path.Combine(dir, "stubs/webserver/server.py") + "\" " + string.Join(" ", args.Select(a => "\"" + a + "\""));
            return new ProcessStartInfo("python3", line) { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true };
        }

        static void Assert(bool condition, string what)
        {
            if (!condition)
            {
                throw new Exception(what);
            }
        }

        /// <summary>The stand-in's seed and post commands on this session's data folder.</summary>
        public void Stub(params string[] args)
        {
            // --data goes after the caller's arguments, so every command works on this session's
            // folder.
            Process p = Process.Start(Python(args.Concat(new[] { "--data", Data }).ToArray()));
            p.BeginErrorReadLine();
            // Stdout is drained before WaitForExit so a full pipe cannot block the child.
            p.StandardOutput.ReadToEnd();
            p.WaitForExit();
            Assert(p.ExitCode == 0, "stand-in " + args[0] + " failed");
        }

        public string Write(string name, byte[] data)
        {
            string path = Path.Combine(Data, name);
            File.WriteAllBytes(path, data);
            return path;
        }

        /// <summary>Group G1 (key K1) with two devices; SN001 has sent LOG with log.bin.</summary>
        public byte[] Seed()
        {
            Stub("seed", "--group", "G1", "--key", "K1", "--device", "Pump A:SN001:CL27:Station one", "--device", "Pump B:SN002:CL27:Station two");
            byte[] log = new byte[3000];
            // Seed 1 makes the 3000 bytes identical on every run; they are returned for comparison
            // with what the client fetches.
            new Random(1).NextBytes(log);
            Stub("post", "--group", "G1", "--serial", "SN001", "--title", "LOG", "--file", Write("log.bin", log));
            return log;
        }

        /// <summary>As frmMain's Tool > Remote Config: host, path, port, "CL27", group, key.</summary>
        public void Open(string group = "G1", string key = "K1", int port = 0)
        {
            // Started before Run, so it already ticks if a modal form opens; Windows Forms timer
            // ticks are also dispatched inside modal message loops.
            timer = new Timer { Interval = 50 };
            timer.Tick += Answer;
            timer.Start();
            Client client = new Client("127.0.0.1", "wis", (port == 0 ? Port : port).ToString(), "CL27", group, key);
            client.Tag = Main;
            Main.Enabled = false;
            client.Run(() => Cleared = true);
            Window = (frmClient)typeof(Client).GetField("mClientFrm", Private).GetValue(client);
        }

        public T Field<T>(string name)
        {
            // An unknown name yields a null FieldInfo and a NullReferenceException.
            return (T)typeof(frmClient).GetField(name, Private).GetValue(Window);
        }

        public void Click(string item)
        {
            Field<ToolStripItem>(item).PerformClick();
        }

        /// <summary>Left click on the node whose path of texts starts with the given prefixes.</summary>
        public void Select(params string[] path)
        {
            TreeNodeCollection nodes = Field<TreeView>("trvDevInfo").Nodes;
            TreeNode node = null;
            foreach (string text in path)
            {
                // Takes the first prefix match at each level; First throws when none matches.
                node = nodes.Cast<TreeNode>().First(n => n.Text.StartsWith(text));
                nodes = node.Nodes;
            }
            // Calls the handler directly with this session as sender, a single left click at 0,0.
            typeof(frmClient).GetMethod("trvDevInfo_NodeMouseClick", Private).Invoke(Window, new object[] { this, new TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0) });
        }

        public string Tree
        {
            get { return Dump(Field<TreeView>("trvDevInfo").Nodes, ""); }
        }

        static string Dump(TreeNodeCollection nodes, string indent)
        {
            // A root "G1" with child "Pump A" gives "G1\n  Pump A\n".
            return string.Concat(nodes.Cast<TreeNode>().Select(n => indent + n.Text + "\n" + Dump(n.Nodes, indent + "  ")));
        }

        static IEnumerable<Control> All(Control parent)
        {
            // Depth first, each control before its children.
            return parent.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(All(c)));
        }

        static void Enter(Form form, string name, string text)
        {
            // Searches nested controls and takes the first match; a missing name throws.
            form.Controls.Find(name, true)[0].Text = text;
        }

        /// <summary>Answers whatever modal window is open, as the user would.</summary>
        void Answer(object sender, EventArgs e)
        {
            // The list is copied so forms can close during the loop.
            foreach (Form form in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Visible).ToList())
            {
                if (form.GetType().Name == "MessageBoxForm")
                {
                    Boxes.Add(form.Text + ": " + form.GetType().GetField("msgbox_text", Private).GetValue(form));
                    // Setting DialogResult on a modal form closes it.
                    form.DialogResult = DialogResult.OK;
                }
                else if (form is frmSelectFile)
                {
                    Enter(form, "txtConfig", SelectFiles[0]);
                    Enter(form, "txtFirmware", SelectFiles[1]);
                    ((Button)form.Controls.Find("btnOK", true)[0]).PerformClick();
                }
                else if (form is frmServerSetting)
                {
                    Enter(form, "txtPort", Settings[0]);
                    Enter(form, "txtGroupName", Settings[1]);
                    Enter(form, "txtGroupKey", Settings[2]);
                    ((Button)form.Controls.Find("btnOK", true)[0]).PerformClick();
                }
                else if (form.GetType().Name == "DialogForm")
                {
                    // The exact ComboBox type in DropDown style, the editable one, receives
                    // SavePath.
                    All(form).OfType<ComboBox>().First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown).Text = SavePath;
                    All(form).OfType<Button>().First(b => b.Text == "Save").PerformClick();
                }
            }
        }

        public void Dispose()
        {
            if (timer != null)
            {
                // Disposed first so no Answer tick touches forms being torn down.
                timer.Dispose();
            }
            if (Window != null && !Window.IsDisposed)
            {
                Window.Close();
                Window.Dispose();
            }
            Main.Dispose();
            if (server != null)
            {
                server.Kill();
                // Waits for exit before deleting the folder the server was using.
                server.WaitForExit();
            }
            Directory.Delete(Data, true);
        }
    }
}
