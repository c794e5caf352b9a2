/*
 * Enables visual styles and GDI+ text rendering, then runs the installer form frmSQLDBInstallerNew
 * until it closes.
 */
using System;
using System.Windows.Forms;

namespace TaxProEnterPrizeSQLDBInstaller
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new frmSQLDBInstallerNew());
        }
    }
}
