using Microsoft.VisualBasic;

namespace TPUtility
{
    /// <summary>
    /// The settings encoding that 004 (DBPatches.DecryptString) and 005 (TPFormMain.DecryptString) read:
    /// each character code shifted by +127 through the same VB Chr/Asc, so all three agree on the code page.
    /// </summary>
    public class TPUtility
    {
        public string EncryptString(string strIn)
        {
            string sEncrypted = "";
            for (int i = 1; i <= Strings.Len(strIn); i++)
            {
                sEncrypted = sEncrypted + Strings.Chr(Strings.Asc(Strings.Mid(strIn, i, 1)) + 127);
            }
            return sEncrypted;
        }
    }
}
