using System.Windows.Forms;
using Microsoft.VisualBasic.Devices;

namespace IOL_Kanri.My
{
    /// <summary>
    /// The program's shared objects: the default instance of the main window and the computer.
    /// </summary>
    internal static class MyProject
    {
        internal static readonly Computer Computer = new Computer();

        internal static class Forms
        {
            private static IOL_Kanri.Form1 _Form1;

            // Form6 and Form8 reach the main window through this default instance, so it is the
            // window the program runs. A closed (disposed) instance is replaced by a new one.
            internal static IOL_Kanri.Form1 Form1
            {
                get
                {
                    if (_Form1 == null || _Form1.IsDisposed)
                        _Form1 = new IOL_Kanri.Form1();
                    return _Form1;
                }
            }
        }

        [System.STAThread]
        internal static void Main()
        {
            Application.Run(Forms.Form1);
        }
    }
}
