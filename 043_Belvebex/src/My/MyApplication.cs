/*
 * Declares an empty internal class with no members.
 */
using System.Security.Principal;
using System.Windows.Forms;

namespace Belvebex.My
{
    internal class MyApplication
    {
    }
}
