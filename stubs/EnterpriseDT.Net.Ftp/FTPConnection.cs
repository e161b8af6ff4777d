// Stand-in for the EnterpriseDT FTP client, which is not served: only the members that
// 006 FattureXML.vb calls, written from that caller. The transfers are handed on to FluentFTP.
using System;
using System.Linq;
using FluentFTP;

namespace EnterpriseDT.Net.Ftp
{
    public class BytesTransferredEventArgs : EventArgs
    {
        public BytesTransferredEventArgs(long byteCount) { ByteCount = byteCount; }
        /// <summary>Bytes sent so far of the file being uploaded.</summary>
        public long ByteCount { get; }
    }

    public class FTPFile
    {
        public FTPFile(string name, long size) { Name = name; Size = size; }
        public string Name { get; }
        public long Size { get; }
    }

    public class FTPConnection : IDisposable
    {
        private FtpClient client;

        public string ServerAddress { get; set; }
        public string UserName { get; set; }
        public string Password { get; set; }
        /// <summary>When false, BytesTransferred is not raised.</summary>
        public bool EventsEnabled { get; set; } = true;

        public event EventHandler<BytesTransferredEventArgs> BytesTransferred;

        public void Connect()
        {
            client = new FtpClient(ServerAddress, UserName, Password);
            client.Connect();
        }

        public void ChangeWorkingDirectory(string directory)
        {
            client.SetWorkingDirectory(directory.Replace('\\', '/'));
        }

        /// <summary>Uploads the local file localPath to remoteFile (relative to the working directory).</summary>
        public void UploadFile(string remoteFile, string localPath)
        {
            client.UploadFile(localPath, remoteFile.Replace('\\', '/'), FtpRemoteExists.Overwrite, false, FtpVerify.None,
                p => { if (EventsEnabled) BytesTransferred?.Invoke(this, new BytesTransferredEventArgs(p.TransferredBytes)); });
        }

        /// <summary>The entries of the working directory.</summary>
        public FTPFile[] GetFileInfos()
        {
            return client.GetListing().Select(i => new FTPFile(i.Name, i.Size)).ToArray();
        }

        public void Close()
        {
            if (client == null) return;
            client.Disconnect();
            client.Dispose();
            client = null;
        }

        public void Dispose() { Close(); }
    }
}
