/*
 * Plain holder for one message record whose ten string properties each read and write a private
 * field that starts as an empty string, so no property returns null unless null is assigned.
 * Source is backed by mForm and destination by mTo.
 */
namespace httpClient
{
   class Message
    {
        string mId = string.Empty;
        string mForm = string.Empty;
        string mTo = string.Empty;
        string mTitle = string.Empty;
        string mAttach = string.Empty;
        string mPath = string.Empty;
        string mMsg = string.Empty;
        string mStatus = string.Empty;
        string mCreate = string.Empty;
        string mLastUpdate = string.Empty;

        public string ID { get { return mId; } set { mId = value; } }
        public string Source { get { return mForm; } set { mForm = value; } }
        public string destination { get { return mTo; } set { mTo = value; } }
        public string Title { get { return mTitle; } set { mTitle = value; } }
        public string Attach { get { return mAttach; } set { mAttach = value; } }
        public string Path { get { return mPath; } set { mPath = value; } }
        public string Msg { get { return mMsg; } set { mMsg = value; } }
        public string Status { get { return mStatus; } set { mStatus = value; } }
        public string Create { get { return mCreate; } set { mCreate = value; } }
        public string LastUpdate { get { return mLastUpdate; } set { mLastUpdate = value; } }
    }
}
