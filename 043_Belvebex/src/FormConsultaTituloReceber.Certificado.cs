/*
 * Approves a TLS certificate, with the shape of a certificate validation callback, only when the
 * policy check found no errors.
 */
using System.Net.Security;
using System.Security.Cryptography.X509Certificates;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormConsultaTituloReceber : Form
    {
        private static bool ValidarCertificado(object sender, X509Certificate certificate, X509Chain chain, SslPolicyErrors sslPolicyErrors)
        {
            // Any chain, name-mismatch or missing-certificate flag returns false.
            return sslPolicyErrors == SslPolicyErrors.None;
        }
    }
}
