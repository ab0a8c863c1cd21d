using System.IO;

namespace httpClient
{
    class Errordetection
    {
        /// <summary>
        /// Sum of all bytes of the file, kept to 32 bits and returned signed, the way the callers
        /// read the server's value with Convert.ToInt32(hex, 16). Example: bytes 01 02 FF give 0x102.
        /// </summary>
        public long checksum32(string fileName)
        {
            uint sum = 0;
            byte[] buffer = new byte[4096];
            using (FileStream stream = new FileStream(fileName, FileMode.Open, FileAccess.Read))
            {
                int count;
                while ((count = stream.Read(buffer, 0, buffer.Length)) > 0)
                {
                    for (int i = 0; i < count; i++)
                    {
                        sum += buffer[i];
                    }
                }
            }
            return (int)sum;
        }
    }
}
