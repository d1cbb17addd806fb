// Stands in for the common library's culture settings. The parts write dates and numbers into
// SQL and files in the United States format, so that is the culture the program runs in.
using System.Globalization;
using System.Threading;

namespace SyreRa.Common
{
    public static partial class Resources
    {
        public static CultureInfo CurrentCulture { get; } = CultureInfo.GetCultureInfo("en-US");

        /// <summary>Runs the current thread and the threads started later in CurrentCulture.</summary>
        public static void ImpersonateCulture()
        {
            Thread.CurrentThread.CurrentCulture = CurrentCulture;
            Thread.CurrentThread.CurrentUICulture = CurrentCulture;
            CultureInfo.DefaultThreadCurrentCulture = CurrentCulture;
            CultureInfo.DefaultThreadCurrentUICulture = CurrentCulture;
        }
    }
}
