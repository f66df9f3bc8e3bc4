/*
 * Checks whether a newer build is available by downloading a version text file to a fixed local
 * path and comparing it with Application.ProductVersion. DownloadVersion tries the first server
 * synchronously and compares at once. If that throws, it starts an asynchronous download from the
 * second address, and Compare runs the comparison when it completes. CompareVersion sets
 * isDifferent, then read, and isDiferent waits on read.
 */
using System;
using System.Net;
using System.IO;
using System.ComponentModel;
using System.Windows.Forms;

namespace Belvebex.Atualização
{
    class VerifyUpdate
    {
        private string file = @"C:\belvebex\ERP\Dotnet\NewVersion.txt";
        private string http = @"http://192.168.7.2/download/atualizacao/InfoVersao.txt";
        private string http_ext = @"http://203.0.113.10/download/atualizacao/InfoVersao.txt";
        public bool isDifferent;
        public bool read;

        /// <summary>
        /// Writes the running version into InfoVersao.txt in the working directory, overwriting it,
        /// in the plain-text form CompareVersion parses.
        /// </summary>
        public static void CreateUpdateInfo()
        {
            string file = "InfoVersao.txt";
            StreamWriter wStream = new StreamWriter(file,false);
            wStream.Write(Application.ProductVersion);
            
            wStream.Close();
        }

        public void DownloadVersion()
        {
            try
            {
                WebClient client = new WebClient();
                client.UseDefaultCredentials = true;
                client.Credentials = new NetworkCredential("suporte","<PASSWORD>");
                client.DownloadFile(new Uri(http), file);
                CompareVersion();
                client.DownloadFileCompleted += new AsyncCompletedEventHandler(Compare);
            }
            catch
            {
                try
                {
                    WebClient client = new WebClient();
                    client.UseDefaultCredentials = true;
                    client.Credentials = new NetworkCredential("suporte","<PASSWORD>");
                    // Reached only when the first download or its comparison throws.
                    client.DownloadFileAsync(new Uri(http_ext), file);
                    client.DownloadFileCompleted += new AsyncCompletedEventHandler(Compare);
                }
                catch
                {
                    MessageBox.Show("Erro ao buscar versão atual no servidor da Belvebex.", "Atualização");
                }

            }

        }

        private void CompareVersion()
        {
            // Cleared first so that a missing file or unparsable text leaves the result false.
            isDifferent = false;
            try
            {
                using (StreamReader r_stream = new StreamReader(file))
                {
                    string file_version = r_stream.ReadToEnd();
 
                    // Obtem a versão atual que está sendo executada
                    Version file_ue_version = new Version(file_version);
                    Version local_version = new Version(Application.ProductVersion);
                    if (file_ue_version > local_version)
                    {
                        isDifferent = true;
                    }
                }
               
            }
            catch
            {

            }
            // Set after the catch, so even a failed read or parse releases the wait in isDiferent.
            read = true;
        }
        private void Compare(object sender, AsyncCompletedEventArgs e)
        {
            CompareVersion();
        }

        public bool isDiferent()
        {
            while(!read){}
            return this.isDifferent;
        }
    }
}
