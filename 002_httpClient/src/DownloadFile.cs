/*
 * Copies the body of a web response into a local file in chunks of up to 4096 bytes. Each chunk is
 * read with BeginRead, and readDataFormStream keeps the Windows Forms message loop running through
 * Application.DoEvents until the completion callback sets a static flag, so the window keeps
 * handling messages while the calling thread waits. Download creates the file, sends the request,
 * opens the response stream and loops until a read returns zero bytes. Each error closes what was
 * opened and is rethrown, so true is returned only on success.
 */
using System;
using System.Net;
using System.IO;
using System.Windows.Forms;


namespace httpClient
{
    class DownloadFile
    {
        /// <summary>
        /// Set by writeStreamComplete and polled by readDataFormStream; being static, one flag is
        /// shared by every instance and call.
        /// </summary>
        static bool AsyncReadComplete;

        // ฟังชัน ที่ถูกเรียก
        static void writeStreamComplete(IAsyncResult result)
        {
            AsyncReadComplete = true;
        }

        /// <summary>
        /// Returns the byte count from EndRead, at most buffer.Length, where zero means the stream
        /// has ended. The flag is cleared before BeginRead so that a callback running
        /// synchronously, before BeginRead returns, still ends the wait loop.
        /// </summary>
        static int readDataFormStream(ref Stream s, ref byte[] buffer,AsyncCallback callBack)
        {
            object readObject = null;

            int readCount = 0;
            AsyncReadComplete = false;

            IAsyncResult readAsync;
            try
            {
                readAsync = s.BeginRead(buffer, 0, buffer.Length, callBack, readObject);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            // Busy-waits on the calling thread; each DoEvents pass handles pending window
            // messages, so user input can run other event handlers while a chunk is being read.
            while (!AsyncReadComplete)
            {//while loop
                Application.DoEvents();
            }//while loop

            readCount = s.EndRead(readAsync);
            return readCount;
        }//Read Function

        /// <summary>
        /// Overwrites filename with the body of url. A 10000-byte body, for example, may arrive as
        /// reads of 4096, 4096 and 1808 bytes, and the next read returning 0 ends the loop. Returns
        /// true only when the whole stream was written; failures throw instead.
        /// </summary>
        public bool Download(Uri url, string filename)
        {
            // สร้างการเรียก-ถูกเรียก ให้กับอ่านไฟล์
            AsyncCallback writeAsyncCallback = 
                new AsyncCallback(writeStreamComplete);

            // สร้าง byte ไว้เก็บข้อมูล
            byte[] readBuffer = new byte[4096];

            // สร้างในส่วนของการเขียนไฟล์
            FileStream writeFile;
            try
            {
                // FileMode.Create truncates an existing file, so its old contents are lost even if
                // the request later fails.
                writeFile = new FileStream(filename, FileMode.Create);
            }
            catch (Exception e)
            {
                throw e;
            }

            // สร้างสำหรับ request
            WebRequest requestFile;
            try
            {// try start
                requestFile = WebRequest.Create(url);
            }
            catch (System.NotSupportedException notsupported)
            {
                writeFile.Close();
                throw notsupported;
            }

            HttpWebResponse Resp;
            try
            {
                // The cast needs an HTTP response; a cast failure or a web error both reach the
                // catch below, which closes the file before rethrowing.
                Resp = (HttpWebResponse)requestFile.GetResponse();
            }
            catch (Exception e)
            {
                writeFile.Close();
                throw e;
            }//try catch End


            // Stream 
            Stream downloadStream;
            try
            {
                downloadStream = Resp.GetResponseStream();
            }
            catch (Exception e)
            {
                writeFile.Close();
                Resp.Close();
                throw e;
            }

            int readCount = 0;

            // Loop ในส่วนของการเขียน ถึงเท่าไร
            try
            {
                do
                {
                    readCount = readDataFormStream(ref downloadStream, ref readBuffer, writeAsyncCallback);
                    if (readCount > 0)
                    {
                        writeFile.Write(readBuffer, 0, readCount);
                    }

                } while (readCount > 0);// while write data
            }
            catch
            {
                // The partly written file is closed but not deleted, so a failed copy leaves a
                // truncated file on disk.
                writeFile.Close();
                Resp.Close();
                throw;
            }

            // close stream
            writeFile.Close();
            Resp.Close();
                downloadStream.Close();

            return true;
        }

        /// <summary>
        /// Same steps as the overload above; before rethrowing, each failure closes what is open,
        /// and those before the read also drop their references to the callback and buffer.
        /// </summary>
        public bool Download(Uri url, string filename, updateLabel updateFunc)
        {
            // สร้างการเรียก-ถูกเรียก ให้กับอ่านไฟล์
            AsyncCallback writeAsyncCallback =
                new AsyncCallback(writeStreamComplete);

            // สร้าง byte ไว้เก็บข้อมูล
            byte[] readBuffer = new byte[4096];

            // สร้างในส่วนของการเขียนไฟล์
            FileStream writeFile;
            try
            {
                writeFile = new FileStream(filename, FileMode.Create);
            }
            catch (Exception e)
            {
                writeAsyncCallback = null;
                readBuffer = null;
                throw e;
            }

            // สร้างสำหรับ request
            WebRequest requestFile;
            try
            {// try start
                requestFile = WebRequest.Create(url);
            }
            catch (System.NotSupportedException notsupported)
            {
                writeFile.Close();
                writeAsyncCallback = null;
                readBuffer = null;
                throw notsupported;
            }

            HttpWebResponse Resp;
            try
            {
                Resp = (HttpWebResponse)requestFile.GetResponse();
            }
            catch (Exception e)
            {
                writeFile.Close();
                writeAsyncCallback = null;
                readBuffer = null;

                throw e;
            }//try catch End


            // Stream 
            Stream downloadStream;
            try
            {
                downloadStream = Resp.GetResponseStream();
            }
            catch (Exception e)
            {
                writeFile.Close();
                Resp.Close();
                writeAsyncCallback = null;
                readBuffer = null;

                throw e;
            }

            int readCount = 0;

            // Loop ในส่วนของการเขียน ถึงเท่าไร
            try
            {
                do
                {
                    readCount = readDataFormStream(ref downloadStream, ref readBuffer, writeAsyncCallback);
                    if (readCount > 0)
                    {
                        writeFile.Write(readBuffer, 0, readCount);
                    }

                } while (readCount > 0);// while write data
            }
            catch
            {
                // As in the first overload, a failure during the copy leaves the partial file on
                // disk after closing it.
                writeFile.Close();
                Resp.Close();
                throw;
            }

            // close stream
            writeFile.Close();
            Resp.Close();
            downloadStream.Close();

            return true;
        }
    }
}
