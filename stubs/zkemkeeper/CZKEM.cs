// Stand-in for the attendance terminal's SDK class (zkemkeeper.CZKEM). There is no terminal here: the "device"
// is a text file named by the environment variable ZKEM_LOG_FILE, else by appSetting "ZKEMLogFile"; "{IP}" in
// the name is replaced by the address passed to Connect_Net, so each terminal can have its own file.
// Connect_Net returns False (not connected) when the file isn't there.
// One punch per line: EnrollNumber,yyyy-MM-dd HH:mm[:ss][,Name[,VerifyMode[,InOutMode]]]; '#' starts a comment.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Globalization;
using System.IO;

namespace zkemkeeper
{
    public class CZKEM
    {
        private class Punch
        {
            public string Enroll, Name;
            public DateTime Time;
            public int VerifyMode, InOutMode;
        }

        private readonly List<Punch> log = new List<Punch>();
        private readonly Dictionary<string, string> users = new Dictionary<string, string>();
        private bool connected;
        private int next, lastError;

        public static string LogFile(string ip)
        {
            string path = Environment.GetEnvironmentVariable("ZKEM_LOG_FILE");
            if (string.IsNullOrEmpty(path)) path = ConfigurationManager.AppSettings["ZKEMLogFile"];
            return string.IsNullOrEmpty(path) ? null : path.Replace("{IP}", ip);
        }

        /// <summary>
        /// The port argument is not used here, while the real SDK opens a network connection to the
        /// terminal at this address and port; here each call reloads the punches and user names
        /// from the file.
        /// </summary>
        public bool Connect_Net(string IPAdd, int Portl)
        {
            string path = LogFile(IPAdd);
            log.Clear();
            users.Clear();
            next = 0;
            connected = path != null && File.Exists(path);
            if (!connected) { lastError = -1; return false; }
            foreach (string line in File.ReadAllLines(path))
            {
                if (line.Trim().Length == 0 || line.TrimStart().StartsWith("#")) continue;
                string[] f = line.Split(',');
                if (f.Length < 2 || !DateTime.TryParseExact(f[1].Trim(), new[] { "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm" },
                        CultureInfo.InvariantCulture, DateTimeStyles.None, out DateTime time))
                    continue;
                var p = new Punch { Enroll = f[0].Trim(), Time = time, Name = f.Length > 2 ? f[2].Trim() : "" };
                p.VerifyMode = f.Length > 3 && int.TryParse(f[3], out int v) ? v : 1;
                p.InOutMode = f.Length > 4 && int.TryParse(f[4], out int io) ? io : 0;
                log.Add(p);
                if (p.Name.Length > 0) users[p.Enroll] = p.Name;
            }
            lastError = 0;
            return true;
        }

        public void Disconnect() { connected = false; }

        /// <summary>
        /// Only reports whether a file was loaded and ignores the flag, while in the real SDK
        /// passing false disables the terminal for its users until it is enabled again.
        /// </summary>
        public bool EnableDevice(int dwMachineNumber, bool bFlag) => connected;

        public bool RefreshData(int dwMachineNumber) => connected;

        public bool GetLastError(ref int dwErrorCode)
        {
            dwErrorCode = lastError;
            return true;
        }

        // Starts the log over; False with error 0 when the device holds no punches.
        public bool ReadGeneralLogData(int dwMachineNumber)
        {
            next = 0;
            if (!connected) { lastError = -1; return false; }
            lastError = 0;
            return log.Count > 0;
        }

        private Punch Next()
        {
            if (!connected || next >= log.Count) return null;
            return log[next++];
        }

        public bool SSR_GetGeneralLogData(int dwMachineNumber, ref string dwEnrollNumber, ref int dwVerifyMode, ref int dwInOutMode,
            ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond, ref int dwWorkCode)
        {
            Punch p = Next();
            if (p == null) return false;
            dwEnrollNumber = p.Enroll; dwVerifyMode = p.VerifyMode; dwInOutMode = p.InOutMode;
            dwYear = p.Time.Year; dwMonth = p.Time.Month; dwDay = p.Time.Day;
            dwHour = p.Time.Hour; dwMinute = p.Time.Minute; dwSecond = p.Time.Second; dwWorkCode = 0;
            return true;
        }

        public bool GetGeneralLogData(int dwMachineNumber, ref string dwEnrollNumber, ref int dwVerifyMode, ref int dwInOutMode,
            ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond, ref int dwWorkCode)
        {
            return SSR_GetGeneralLogData(dwMachineNumber, ref dwEnrollNumber, ref dwVerifyMode, ref dwInOutMode,
                ref dwYear, ref dwMonth, ref dwDay, ref dwHour, ref dwMinute, ref dwSecond, ref dwWorkCode);
        }

        // Punches whose enroll number is not a whole number are skipped: this call reports it as an integer.
        public bool GetAllGLogData(int dwMachineNumber, ref int dwTMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber,
            ref int dwVerifyMode, ref int dwInOutMode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute)
        {
            Punch p;
            int enroll = 0;
            do { p = Next(); } while (p != null && !int.TryParse(p.Enroll, out enroll));
            if (p == null) return false;
            dwTMachineNumber = dwMachineNumber; dwEMachineNumber = dwMachineNumber; dwEnrollNumber = enroll;
            dwVerifyMode = p.VerifyMode; dwInOutMode = p.InOutMode;
            dwYear = p.Time.Year; dwMonth = p.Time.Month; dwDay = p.Time.Day; dwHour = p.Time.Hour; dwMinute = p.Time.Minute;
            return true;
        }

        public bool ReadAllUserID(int dwMachineNumber) => connected;

        public bool SSR_GetUserInfo(int dwMachineNumber, string dwEnrollNumber, ref string Name, ref string Password,
            ref int Privilege, ref bool Enabled)
        {
            if (!connected || dwEnrollNumber == null || !users.TryGetValue(dwEnrollNumber, out string name)) return false;
            // Password, privilege and enabled state are fixed values in this stub, while the real
            // SDK returns what the terminal stores for that user.
            Name = name; Password = ""; Privilege = 0; Enabled = true;
            return true;
        }

        public bool GetUserInfo(int dwMachineNumber, int dwEnrollNumber, ref string Name, ref string Password,
            ref int Privilege, ref bool Enabled)
        {
            return SSR_GetUserInfo(dwMachineNumber, dwEnrollNumber.ToString(CultureInfo.InvariantCulture), ref Name, ref Password,
                ref Privilege, ref Enabled);
        }
    }
}
