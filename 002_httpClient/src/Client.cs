/*
 * Holds the connection and device settings for a remote configuration session and opens the client
 * window with them. Settings come from the six-argument constructor or the properties. Run first
 * tries to clear a Tmp folder beside the executable, then builds a frmClient, copies every setting
 * onto it and shows it. The form reference is kept so that close can later close the same window,
 * and calling Run again replaces it. An exception thrown while showing the form is reported in an
 * error message box instead of reaching the caller.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace httpClient {
    /// <summary>
    /// Parameterless callback that Run(clearInstanceNumber) hands to the form through its
    /// clearInstance property.
    /// </summary>
    public delegate void clearInstanceNumber ();

	public class Client {
        // mode ที่ใช้งาน
        public string mode {
            set {
                    mMode = value;
            }
            get {
                return mMode;
            }
        }

        public string serverName {
            set {
                mServerName = value;
            }
            get {
                return mServerName;
            }
        }

        public string serverPort {
            set {
                mPort = value;
            }
            get {
                return mPort;
            }
        }

        public string Path {
            set {
                mPath = value;
            }
            get {
                return mPath;
            }
        }

        public string deviceModel {
            set {
                mDeviceModel = value;
            }
            get {
                return mDeviceModel;
            }
        }

        public string GroupName {
            set {
                mGroupName = value;
            }
            get {
                return mGroupName;
            }
        }

        public string GroupKey {
            set {
                mGroupKey = value;
            }
            get {
                return mGroupKey;
            }
        }

        public string Wisserv {
            set {
                mWisserv = value;
            }
            get {
                return mWisserv;
            }
        }

        public string serialNumber {
            set {
                mSerialNumber = value;
            }
            get {
                return mSerialNumber;
            }
        }

        public object Tag {
            set {
                mTag = value;
            }
            get {
                return mTag;
            }
        }


        #region Config

        private const string WISSERV_VER = "1.0.0";
        private const string NW_ERR = "Network Error";
        private const string CONNECTION_ERR = "Connection Error";
        private const string ProgramName = "Remote Config";

        /// <summary>
        /// Defaults that apply when the parameterless constructor is used or a property is never
        /// set: mode is DOWNLOAD, the server is localhost on port 80 (kept as a string), and
        /// Wisserv carries WISSERV_VER.
        /// </summary>
        string mMode = "DOWNLOAD";
        string mPort = "80";
        string mServerName = "localhost";
        string mSerialNumber = string.Empty;
        string mPath = string.Empty;
        string mDeviceModel = string.Empty;
        string mGroupName = string.Empty;
        string mGroupKey = string.Empty;
        string mWisserv = WISSERV_VER;
        

        #endregion

        private frmClient mClientFrm = null;
        object mTag = null;

        /// <summary>
        /// Sets host, path, port, model and group values; serialNumber, mode, Wisserv and Tag keep
        /// their defaults until assigned through their properties.
        /// </summary>
        public Client(string Host, string Path, string Port ,string DeviceModel, string GroupName, string GroupKey) {
            serverName = Host;
            this.Path = Path;
            serverPort = Port;
            this.GroupName = GroupName;
            this.GroupKey = GroupKey;
            deviceModel = DeviceModel;
        }

        public Client() {
        }

        ~Client() {
            if (mClientFrm != null) {

                mClientFrm = null;
            }
        }

        public void Run() {
            // Cleanup runs before the form is created and its result is ignored, so a Tmp folder
            // that cannot be removed does not stop the window from opening.
            deleteTmpFolder();
            mClientFrm = new frmClient(ProgramName);

            mClientFrm.GroupKey = GroupKey;
            mClientFrm.GroupName = GroupName;
            mClientFrm.Wisserv = Wisserv;
            mClientFrm.ServerName = serverName;
            mClientFrm.Port = serverPort;
            mClientFrm.Path = Path;
            mClientFrm.DeviceModel = deviceModel;
            mClientFrm.SerialNumber = serialNumber;
            mClientFrm.Tag = Tag;

            // Only Show is guarded; a failure there is shown with the NW_ERR caption, the method
            // returns normally, and mClientFrm still refers to the new form.
            try {
                mClientFrm.Show();
            }
            catch (Exception e) {
                MessageBox.Show(e.Message, NW_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error);
                
            }
        }

        public void close()
        {
            // Does nothing before Run has created a form; afterwards it closes the most recently
            // created form, and the reference is kept.
            if (mClientFrm != null)
            {
                mClientFrm.Close();
            }
        }

        /// <summary>
        /// Identical to Run() apart from passing nFunc on; any earlier form reference is
        /// overwritten in the same way.
        /// </summary>
        public void Run(clearInstanceNumber nFunc)
        {
            deleteTmpFolder();
            mClientFrm = new frmClient(ProgramName);

            mClientFrm.GroupKey = GroupKey;
            mClientFrm.GroupName = GroupName;
            mClientFrm.Wisserv = Wisserv;
            mClientFrm.ServerName = serverName;
            mClientFrm.Port = serverPort;
            mClientFrm.Path = Path;
            mClientFrm.DeviceModel = deviceModel;
            mClientFrm.SerialNumber = serialNumber;
            mClientFrm.Tag = Tag;
            mClientFrm.clearInstance = nFunc;

            try
            {
                mClientFrm.Show();
            }
            catch (Exception e)
            {
                MessageBox.Show(e.Message, NW_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error);

            }
        }

        /// <summary>
        /// Removes dir and the files directly inside it, returning true only when the folder itself
        /// is finally deleted. Directory.Delete succeeds only on an empty folder; an IOException,
        /// which also covers a missing folder, switches to deleting each file and then the folder,
        /// while any other exception returns false at once. Neither delete is recursive, so a
        /// folder holding subfolders fails at info.Delete and returns false after its top-level
        /// files are gone.
        /// </summary>
        private bool deleteTemporaryFolder(string dir) {
            DirectoryInfo info = null;
            try {
                Directory.Delete(dir);
            }
            catch (IOException) {
                info = new DirectoryInfo(dir);
            }
            catch (ArgumentNullException) {
                //path = null.
                return false;
            }
            catch {
                //invalid path.
                return false;
            }

            FileInfo[] fis = null;
            try {
                fis = info.GetFiles();
            }
            catch (ArgumentNullException) {
                //info = null.
                return false;
            }
            catch { 
                return false;
            }

            // Stops at the first file that cannot be deleted, leaving the remaining files and the
            // folder in place.
            for (int i = 0; i < fis.Length; i++) {
                try {
                    fis[i].Delete();
                }
                catch {
                    return false;
                }
            }
            try {
                info.Delete();
            }
            catch (IOException) {
                return false;
            }
            catch {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Targets the Tmp subfolder next to the running executable; an executable in folder X
        /// gives X\Tmp. If the executable path cannot be read, nothing is deleted.
        /// </summary>
        private void deleteTmpFolder() {
            FileInfo file = null;
            try {
                file = new FileInfo(Application.ExecutablePath);
            }
            catch {
                return;
            }
            String path = file.DirectoryName;
            path += "\\Tmp";

            deleteTemporaryFolder(path);
        }
    }
}
