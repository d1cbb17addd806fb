// Stands in for the maker's licensing library. Its licence server always refuses: Acquire leaves
// every licence Unregistered, the evaluation dialog says so and cancels, and registering is
// refused. No key, setting, date or environment variable changes that.
using System;
using System.Windows.Forms;
using SyreRa.Common.Data;

namespace SyreRa.Registration
{
    public enum ApplicationCode { BelvaTro }

    public partial class License
    {
        public enum Status { Unregistered, Evaluation, Expired, Full, Pro, Invalid }

        public License(ApplicationCode application, Connection connection)
        {
            Title = application.ToString();
            State = Status.Unregistered;
            StatusMessage = "Not registered.";
        }

        public string Title { get; set; }
        public Status State { get; private set; }
        public string StatusMessage { get; private set; }

        /// <summary>Days an evaluation would run.</summary>
        protected virtual int DemoLength
        {
            get { return 0; }
        }

        /// <summary>Asks the licence server for a licence; it refuses, so the state stays
        /// Unregistered.</summary>
        public void Acquire()
        {
            State = Status.Unregistered;
            StatusMessage = string.Format("The licence server refused a licence for {0}: it is not registered.", Title);
        }

        public void Release()
        {
        }
    }

    public partial class LicenseException : Exception
    {
        public LicenseException(License license)
            : base(license == null ? "No licence." : license.StatusMessage)
        {
            License = license;
        }

        public License License { get; private set; }
    }
}

namespace SyreRa.Registration.Forms
{
    public static partial class Evaluation
    {
        /// <summary>Tells the user the licence server refused the licence and cancels the start.</summary>
        public static void ShowEvaluation(License license, IWin32Window owner, ref bool cancel)
        {
            MessageBox.Show(owner, license.StatusMessage + Environment.NewLine + "The program can't run unregistered.",
                license.Title, MessageBoxButtons.OK, MessageBoxIcon.Stop);
            cancel = true;
        }
    }

    public static partial class Register
    {
        /// <summary>Sends a registration to the licence server, which refuses it.</summary>
        public static void ShowRegister(License license, IWin32Window owner)
        {
            license.Acquire();
            MessageBox.Show(owner, "The licence server refused the registration of " + license.Title + ".",
                license.Title, MessageBoxButtons.OK, MessageBoxIcon.Stop);
        }
    }
}
