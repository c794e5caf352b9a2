// Stand-in for the SMS ActiveX control's host class (AxSendSMS.AxBsSendSMS). There is no COM and no SMS
// provider here, so this is a plain UserControl with the control's properties; Login checks that a user and
// password are given, and SubmitSMS appends one line per phone number to an outbox file.
// Outbox file: environment variable SENDSMS_OUTBOX, else appSetting "SendSMSOutbox",
// else SMSOutbox.txt in the program's folder. Line: time, user, number, schedule time, message (tab-separated).
using System;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace AxSendSMS
{
    public class AxBsSendSMS : UserControl
    {
        public string UserID { get; set; } = "";
        public string Password { get; set; } = "";
        public string PhoneNos { get; set; } = "";
        public string MsgText { get; set; } = "";
        public string TemplatePath { get; set; } = "";
        public string LogoFilePath { get; set; } = "";
        public string ScheduleTime { get; set; } = "";
        // Nothing is remembered between runs.
        public string IsRememberID => "0";
        public string IsRememberPwd => "0";

        public event EventHandler OnUnload;

        public void RaiseOnUnload(object sender, EventArgs e)
        {
            OnUnload?.Invoke(sender, e);
        }

        public static string OutboxPath
        {
            get
            {
                string path = Environment.GetEnvironmentVariable("SENDSMS_OUTBOX");
                if (string.IsNullOrEmpty(path)) path = ConfigurationManager.AppSettings["SendSMSOutbox"];
                if (string.IsNullOrEmpty(path)) path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SMSOutbox.txt");
                return path;
            }
        }

        public virtual bool Login()
        {
            return !string.IsNullOrWhiteSpace(UserID) && !string.IsNullOrEmpty(Password);
        }

        public virtual bool SubmitSMS()
        {
            string[] numbers = (PhoneNos ?? "").Split(new[] { ',', ';', ' ', '\r', '\n', '\t' }, StringSplitOptions.RemoveEmptyEntries)
                .Select(n => n.Trim()).Where(n => n.Length > 0).ToArray();
            if (string.IsNullOrWhiteSpace(UserID) || numbers.Length == 0 || string.IsNullOrWhiteSpace(MsgText))
                return false;
            string text = MsgText.Replace("\\", "\\\\").Replace("\t", "\\t").Replace("\r", "\\r").Replace("\n", "\\n");
            string dir = Path.GetDirectoryName(Path.GetFullPath(OutboxPath));
            if (!string.IsNullOrEmpty(dir)) Directory.CreateDirectory(dir);
            using (var w = new StreamWriter(OutboxPath, true))
            {
                foreach (string number in numbers)
                    w.WriteLine(string.Join("\t", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), UserID, number, ScheduleTime ?? "", text));
            }
            return true;
        }
    }
}
