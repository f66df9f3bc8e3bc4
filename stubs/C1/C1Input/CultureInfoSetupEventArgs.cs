// Stand-in for C1.Win.C1Input.CultureInfoSetupEventArgs: the culture an input box formats with.
using System;
using System.Globalization;

namespace C1.Win.C1Input
{
    public class CultureInfoSetupEventArgs : EventArgs
    {
        public CultureInfoSetupEventArgs(CultureInfo cultureInfo)
        {
            CultureInfo = cultureInfo;
        }

        public CultureInfo CultureInfo { get; }
    }
}
