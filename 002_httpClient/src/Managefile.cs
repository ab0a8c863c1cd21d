using System.Windows.Forms;

namespace httpClient
{
    class Managefile
    {
        /// <summary>
        /// Asks where to save a download, with suggestedName filled in. Returns the full path, or
        /// string.Empty when the user cancels.
        /// </summary>
        public string saveFile(string suggestedName)
        {
            string fileName = string.Empty;
            SaveFileDialog dialog = new SaveFileDialog();
            dialog.Title = "Save File";
            dialog.Filter = "All files (*.*)|*.*";
            dialog.FileName = suggestedName;
            if (dialog.ShowDialog() == DialogResult.OK)
            {
                fileName = dialog.FileName;
            }
            dialog.Dispose();
            return fileName;
        }
    }
}
