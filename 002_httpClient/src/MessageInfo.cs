/*
 * Smaller holder with five string properties, each backed by a field that starts empty; Title uses
 * mTilte and Message uses mMsg.
 */
namespace httpClient
{
    class MessageInfo
    {
        string mSource = string.Empty;
        string mTilte = string.Empty;
        string mAttach = string.Empty;
        string mPath = string.Empty;
        string mMsg = string.Empty;

        public string Source { get { return mSource; } set { mSource = value; } }
        public string Title { get { return mTilte; } set { mTilte = value; } }
        public string Attach { get { return mAttach; } set { mAttach = value; } }
        public string Path { get { return mPath; } set { mPath = value; } }
        public string Message { get { return mMsg; } set { mMsg = value; } }
    }
}
