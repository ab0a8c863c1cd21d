using System.IO;
using System.Linq;
using System.Net;
using System.Windows.Forms;
using Xunit;

namespace httpClient.Tests
{
    /// <summary>
    /// Tool > Remote Config, one test a job: the library's Client and frmClient against the
    /// stand-in web server, driven through the window's handlers.
    /// </summary>
    public class RemoteConfigTests
    {
        const string Tree =
            "Pump A(SN001)\n  DESCRIPTION: Station one\n  INBOX\n    LOG: Pending\n      ATTACH: log.bin\n  OUTBOX\n" +
            "Pump B(SN002)\n  DESCRIPTION: Station two\n  INBOX\n  OUTBOX\n";
        const string Done = "Information: Deleting message have been completed.";

        static string Roots(Session s)
        {
            return string.Join(",", s.Tree.Split('\n').Where(l => l != "" && !l.StartsWith(" ")));
        }

        [Fact]
        public void Open_ShowsDevicesWithBoxesMessagesAndAttachments()
        {
            using (Session s = new Session())
            {
                s.Seed();
                s.Open();
                Assert.Equal(Tree, s.Tree);
                Assert.Empty(s.Boxes);
                Assert.False(s.Main.Enabled);
            }
        }

        [Fact]
        public void Open_GroupWithoutDevices_ShowsEmptyTree()
        {
            using (Session s = new Session())
            {
                s.Stub("seed", "--group", "G0", "--key", "K0");
                s.Open("G0", "K0");
                Assert.Equal("", s.Tree);
                Assert.Empty(s.Boxes);
            }
        }

        [Fact]
        public void Create_UploadsConfigAndFirmware_SecondUploadWarns()
        {
            using (Session s = new Session())
            {
                s.Seed();
                s.Open();
                byte[] cfg = { 1, 2, 3, 250 };
                s.SelectFiles = new[] { s.Write("set.cfg", cfg), s.Write("fw.bin", new byte[] { 9, 8, 7 }) };
                s.Select("Pump B", "OUTBOX");
                s.Click("tspBtnCreate");
                Assert.Equal(new[] { "Uploading File Information: Uploading file has been completed." }, s.Boxes);
                Assert.EndsWith("  OUTBOX\n    UPGRADE: Pending\n      ATTACH: set.cfg\n      ATTACH: fw.bin\n", s.Tree);
                Assert.Equal(cfg, File.ReadAllBytes(Directory.GetFiles(Path.Combine(s.Data, "files"), "*set.cfg", SearchOption.AllDirectories).Single()));
                s.Select("Pump B", "OUTBOX");
                s.Click("uploadTsmOutboxMsg");
                Assert.Equal("Uploading File Information: There are already file for this device.", s.Boxes[1]);
            }
        }

        [Fact]
        public void Delete_OneMessage()
        {
            using (Session s = new Session())
            {
                s.Seed();
                s.Open();
                s.Select("Pump A", "INBOX", "LOG");
                s.Click("tspBtnDelete");
                Assert.Equal(new[] { "Question: Are you sure you want to delete this message?", Done }, s.Boxes);
                Assert.Equal(Tree.Replace("    LOG: Pending\n      ATTACH: log.bin\n", ""), s.Tree);
                // LOG2 is deleted elsewhere while the window still lists it: the server deletes none.
                s.Stub("post", "--group", "G1", "--serial", "SN001", "--title", "LOG2", "--file", s.Write("b.bin", new byte[] { 1 }));
                s.Field<Button>("btnRefresh").PerformClick();
                s.Select("Pump A", "INBOX", "LOG2");
                WebClient other = new WebClient();
                other.Headers[HttpRequestHeader.ContentType] = "application/x-www-form-urlencoded";
                other.UploadString("http://127.0.0.1:" + s.Port + "/wis/message.php", "mode=DELMSG&Wisserv=CL27&GroupName=G1&GroupKey=K1&MessageID=2");
                s.Click("tspBtnDelete");
                Assert.Equal(new[] { "Question: Are you sure you want to delete this message?", Done, "Question: Are you sure you want to delete this message?" }, s.Boxes);
            }
        }

        [Fact]
        public void DeleteAll_EmptiesOneBox()
        {
            using (Session s = new Session())
            {
                s.Seed();
                s.Stub("post", "--group", "G1", "--serial", "SN001", "--title", "LOG2", "--file", s.Write("b.bin", new byte[] { 1 }));
                s.Stub("post", "--group", "G1", "--serial", "SN002", "--title", "LOG3", "--file", s.Write("c.bin", new byte[] { 2 }));
                s.Open();
                s.Select("Pump A", "INBOX");
                s.Click("deleteAllTsmInboxMsg");
                Assert.Equal(new[] { "Question: Are you sure you want to delete all message in INBOX?", Done }, s.Boxes);
                Assert.Equal(Tree.Replace("    LOG: Pending\n      ATTACH: log.bin\n", "").Replace("Station two\n  INBOX\n", "Station two\n  INBOX\n    LOG3: Pending\n      ATTACH: c.bin\n"), s.Tree);
                s.Select("Pump A", "INBOX");
                s.Click("deleteAllTsmInboxMsg");
                Assert.Equal(new[] { "Question: Are you sure you want to delete all message in INBOX?", "Message Selection Information: Please selecte message which would be delete." }, s.Boxes.Skip(2));
            }
        }

        [Fact]
        public void Download_PendingThenDirect_SavesIdenticalFile()
        {
            using (Session s = new Session())
            {
                byte[] log = s.Seed();
                s.Open();
                Assert.True(s.Port > 32767);
                s.SavePath = Path.Combine(s.Data, "pending.bin");
                s.Select("Pump A", "INBOX", "LOG: Pending", "ATTACH");
                s.Click("downloadTsmDownload");
                Assert.Equal(log, File.ReadAllBytes(s.SavePath));
                Assert.DoesNotContain("Pending", s.Tree);
                s.SavePath = Path.Combine(s.Data, "direct.bin");
                s.Select("Pump A", "INBOX", "LOG: 20", "ATTACH");
                s.Click("downloadTsmDownload");
                Assert.Equal(log, File.ReadAllBytes(s.SavePath));
                Assert.Equal(Enumerable.Repeat("Downloading File Information.: Download complete.", 2), s.Boxes);
                // The server has lost the file: the failed download must not keep the save file open.
                s.SavePath = Path.Combine(s.Data, "lost.bin");
                Directory.Delete(Path.Combine(s.Data, "files"), true);
                s.Select("Pump A", "INBOX", "LOG: 20", "ATTACH");
                s.Click("downloadTsmDownload");
                Assert.Contains("404", s.Boxes[2]);
                File.Open(s.SavePath, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose();
            }
        }

        [Fact]
        public void Refresh_FiltersByNameAndSerial()
        {
            using (Session s = new Session())
            {
                s.Seed();
                s.Open();
                s.Stub("seed", "--group", "G1", "--key", "K1", "--device", "Pump C:SN003:CL27:Station three");
                s.Field<TextBox>("txtdevName").Text = "Pump C";
                s.Field<Button>("btnRefresh").PerformClick();
                Assert.Equal("Pump C(SN003)", Roots(s));
                s.Field<TextBox>("txtdevName").Text = "";
                s.Field<TextBox>("txtSerial").Text = "SN001";
                s.Field<Button>("btnRefresh").PerformClick();
                Assert.Equal("Pump A(SN001)", Roots(s));
                Assert.Empty(s.Boxes);
            }
        }

        [Fact]
        public void Setting_PointsTheNextRequestElsewhere()
        {
            using (Session far = new Session())
            using (Session s = new Session())
            {
                far.Stub("seed", "--group", "G2", "--key", "K2", "--device", "Far:SN900:CL27:Remote");
                s.Seed();
                s.Open();
                s.Settings = new[] { far.Port.ToString(), "G2", "K2" };
                s.Click("tspBtnSetting");
                s.Field<Button>("btnRefresh").PerformClick();
                Assert.Equal("Far(SN900)", Roots(s));
            }
        }

        [Fact]
        public void About_OpensTheLibrarysAboutBox()
        {
            using (Session s = new Session())
            {
                s.Seed();
                s.Open();
                s.Click("tspBtnAbout");
                Assert.Contains(Application.OpenForms.Cast<Form>(), f => f is frmAbout && f.Visible && f.Text == "About Remote Config");
            }
        }

        [Fact]
        public void Close_ReenablesTheProgramWindow()
        {
            using (Session s = new Session())
            {
                s.Seed();
                s.Open();
                s.Click("tspBtnClose");
                Assert.True(s.Main.Enabled);
                Assert.True(s.Cleared);
                Assert.True(s.Window.IsDisposed);
            }
        }

        [Fact]
        public void WrongGroupKey_ShowsVerifyError()
        {
            using (Session s = new Session())
            {
                s.Seed();
                s.Open("G1", "wrong");
                Assert.Equal(new[] { "Verify Error: Invalid group name or group key." }, s.Boxes);
                Assert.Equal("", s.Tree);
            }
        }

        [Fact]
        public void NothingListening_ShowsConnectionError()
        {
            using (Session s = new Session(false))
            {
                s.Open(port: Session.FreePort());
                Assert.StartsWith("Connection Error: ", Assert.Single(s.Boxes));
            }
        }
    }
}
