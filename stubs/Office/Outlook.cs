// Stand-in for the Outlook interop assembly (Microsoft.Office.Interop.Outlook). There is no Outlook here, so a
// mail item's Send hands the message to System.Net.Mail:
//   OUTLOOK_PICKUP_DIR (environment) or appSetting "OutlookPickupDirectory": the message is written there as an
//     .eml file (SmtpDeliveryMethod.SpecifiedPickupDirectory);
//   otherwise SmtpClient takes the host, port, credentials and sender from the program's
//     <system.net><mailSettings> configuration; with none, Send fails as Outlook does without an account.
// The profile's accounts are the addresses in OUTLOOK_ACCOUNTS (environment) or appSetting "OutlookAccounts",
// separated by ';'.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Net.Mail;
using System.Reflection;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlItemType { olMailItem = 0 }

    [ComImport, Guid("0d89cbfc-08f4-4d6a-96fc-93128d8dc101"), CoClass(typeof(ApplicationClass))]
    public interface Application
    {
        object CreateItem(OlItemType ItemType);
    }

    public interface _MailItem
    {
        string Subject { get; set; }
        string Body { get; set; }
        string To { get; set; }
        string CC { get; set; }
        NameSpace Session { get; }
        Account SendUsingAccount { get; set; }
        AddressEntry Sender { get; set; }
        Attachments Attachments { get; }
        void Send();
    }

    public interface NameSpace
    {
        Accounts Accounts { get; }
        Recipient CreateRecipient(string RecipientName);
    }

    public interface Accounts
    {
        int Count { get; }
        Account Item(object Index);
    }

    public interface Account
    {
        string SmtpAddress { get; }
    }

    public interface Recipient
    {
        AddressEntry AddressEntry { get; }
    }

    public interface AddressEntry
    {
    }

    public interface Attachments
    {
        Attachment Add(object Source, object Type = null, object Position = null, object DisplayName = null);
    }

    public interface Attachment
    {
    }

    internal static class Setting
    {
        internal static string Get(string env, string appSetting)
        {
            string value = Environment.GetEnvironmentVariable(env);
            return string.IsNullOrEmpty(value) ? ConfigurationManager.AppSettings[appSetting] : value;
        }
    }

    public class ApplicationClass : Application
    {
        private readonly NameSpaceImpl session = new NameSpaceImpl();

        public object CreateItem(OlItemType ItemType)
        {
            // Item types other than mail make this stub throw ArgumentException, unlike Outlook,
            // where CreateItem also creates appointments, contacts, tasks and other items.
            if (ItemType != OlItemType.olMailItem) throw new ArgumentException("Only mail items can be created.");
            return new MailItemImpl(session);
        }
    }

    internal class NameSpaceImpl : NameSpace
    {
        private readonly AccountsImpl accounts = new AccountsImpl();
        public Accounts Accounts => accounts;
        public Recipient CreateRecipient(string RecipientName) => new RecipientImpl(RecipientName);
    }

    internal class AccountsImpl : Accounts
    {
        private readonly List<AccountImpl> list = new List<AccountImpl>();

        internal AccountsImpl()
        {
            foreach (string address in (Setting.Get("OUTLOOK_ACCOUNTS", "OutlookAccounts") ?? "").Split(';'))
                if (address.Trim().Length > 0) list.Add(new AccountImpl(address.Trim()));
        }

        public int Count => list.Count;
        /// <summary>
        /// The index here must convert to a number and counts from 1. Outlook's Accounts.Item also
        /// accepts a name to match, but here a name makes Convert.ToInt32 throw.
        /// </summary>
        public Account Item(object Index) => list[Convert.ToInt32(Index) - 1];
    }

    internal class AccountImpl : Account
    {
        internal AccountImpl(string address) { SmtpAddress = address; }
        public string SmtpAddress { get; }
    }

    internal class AddressEntryImpl : AddressEntry
    {
        internal readonly string Address;
        internal AddressEntryImpl(string address) { Address = address; }
    }

    internal class RecipientImpl : Recipient
    {
        internal RecipientImpl(string name) { AddressEntry = new AddressEntryImpl(name); }
        public AddressEntry AddressEntry { get; }
    }

    internal class AttachmentImpl : Attachment
    {
        internal readonly string Path, DisplayName;
        internal AttachmentImpl(string path, string displayName) { Path = path; DisplayName = displayName; }
    }

    internal class AttachmentsImpl : Attachments
    {
        internal readonly List<AttachmentImpl> List = new List<AttachmentImpl>();

        /// <summary>
        /// Type and Position are ignored in this stub, and Source is always treated as a file path.
        /// Outlook uses both arguments and also accepts an Outlook item as Source.
        /// </summary>
        public Attachment Add(object Source, object Type = null, object Position = null, object DisplayName = null)
        {
            string path = Convert.ToString(Source);
            if (!File.Exists(path)) throw new FileNotFoundException("Cannot find the attachment.", path);
            string name = DisplayName == null || DisplayName is Missing ? "" : Convert.ToString(DisplayName);
            var attachment = new AttachmentImpl(path, name);
            List.Add(attachment);
            return attachment;
        }
    }

    internal class MailItemImpl : _MailItem
    {
        private readonly AttachmentsImpl attachments = new AttachmentsImpl();
        internal MailItemImpl(NameSpace session) { Session = session; }

        public string Subject { get; set; } = "";
        public string Body { get; set; } = "";
        public string To { get; set; } = "";
        public string CC { get; set; } = "";
        public NameSpace Session { get; }
        public Account SendUsingAccount { get; set; }
        public AddressEntry Sender { get; set; }
        public Attachments Attachments => attachments;

        public void Send()
        {
            using (var message = new MailMessage())
            {
                string from = SendUsingAccount?.SmtpAddress ?? (Sender as AddressEntryImpl)?.Address;
                if (string.IsNullOrEmpty(from) && Session.Accounts.Count > 0) from = Session.Accounts.Item(1).SmtpAddress;
                if (!string.IsNullOrEmpty(from)) message.From = new MailAddress(from);
                foreach (string a in (To ?? "").Split(';', ',')) if (a.Trim().Length > 0) message.To.Add(a.Trim());
                foreach (string a in (CC ?? "").Split(';', ',')) if (a.Trim().Length > 0) message.CC.Add(a.Trim());
                // A message with names only in CC is refused here, unlike Outlook, which needs a
                // name in any of To, Cc or Bcc.
                if (message.To.Count == 0) throw new InvalidOperationException("There must be at least one name in the To box.");
                message.Subject = Subject;
                message.Body = Body;
                foreach (AttachmentImpl a in attachments.List)
                {
                    var att = new System.Net.Mail.Attachment(a.Path);
                    if (a.DisplayName.Length > 0) att.Name = a.DisplayName;
                    message.Attachments.Add(att);
                }
                using (var smtp = new SmtpClient())
                {
                    string pickup = Setting.Get("OUTLOOK_PICKUP_DIR", "OutlookPickupDirectory");
                    if (!string.IsNullOrEmpty(pickup))
                    {
                        Directory.CreateDirectory(pickup);
                        smtp.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory;
                        smtp.PickupDirectoryLocation = System.IO.Path.GetFullPath(pickup);
                    }
                    smtp.Send(message);
                }
            }
        }
    }
}
