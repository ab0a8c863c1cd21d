namespace httpClient
{
    /// <summary>
    /// One device of the group as the server lists it (GETDEV); every field starts empty, so reads
    /// never return null.
    /// </summary>
    class device
    {
        string mName = string.Empty;
        string mSerialNumber = string.Empty;
        string mModel = string.Empty;
        string mDescription = string.Empty;

        public string Name { get { return mName; } set { mName = value; } }
        public string SerialNumber { get { return mSerialNumber; } set { mSerialNumber = value; } }
        public string Model { get { return mModel; } set { mModel = value; } }
        public string Description { get { return mDescription; } set { mDescription = value; } }
    }
}
