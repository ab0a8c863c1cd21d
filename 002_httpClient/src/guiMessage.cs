namespace httpClient
{
    /// <summary>
    /// Result of a download or upload for the message box. Type: 0 error, 1 success, 2 go on and
    /// download, 3 warning or information, 4 cancelled (nothing shown), 5 no response. A bare
    /// guiMessage keeps -1, which the callers report as "Unknown error.".
    /// </summary>
    class guiMessage
    {
        int mType = -1;
        string mMessage = string.Empty;
        string mMessageHeader = string.Empty;

        public int Type { get { return mType; } set { mType = value; } }
        public string Message { get { return mMessage; } set { mMessage = value; } }
        public string MessageHeader { get { return mMessageHeader; } set { mMessageHeader = value; } }
    }
}
