/*
 * Binds a product license to a machine and fetches or surrenders it through a remote licensing
 * REST service. LicenseKey turns a WMI hardware value or an assembly name into a Base64 SHA-256
 * site key, which callers pass to RegistrationApi as the SiteKey query value. Each RegistrationApi
 * call builds a RestSharp request and hands the raw response to APITools.ScanAPIResponse to decide
 * success. On success it unwraps an APIResp envelope whose Data string is itself JSON.
 * Authenticated calls share the static CrmAuthToken, which is fetched on first need and cleared on
 * a 401, and the public RegistrationApi methods report exceptions in their return value instead of
 * throwing.
 */
using Newtonsoft.Json;
using RestSharp;
using System;
using System.Text;
using System.Management;
using System.Security.Cryptography;
using System.Net;
using System.Net.Cache;
using System.IO;
using System.Security.Cryptography.X509Certificates;
using System.Net.Security;


namespace PrideTor
{
    #region System
    /// <summary>
    /// Flat record of one API call's outcome. Within this code only TxnDateTime, IsSuccess, ErrCode
    /// and OutcomeMsg receive values, all through APITools.SetAPITxnLogArgs.
    /// </summary>
    public class ApiTxnLogArgs
    {
        public DateTime TxnDateTime { get; set; }
        public string TxnID { get; set; }
        public bool IsSuccess { get; set; }
        public string SigningProfile { get; set; }
        public string ApiAction { get; set; }
        public string ApiTitle { get; set; }
        public string ErrCode { get; set; }
        public string OutcomeMsg { get; set; }
        public string Info1 { get; set; }
        public string Info2 { get; set; }
        public string AppUserName { get; set; }

        public string ASPName { get; set; }
    }
    /// <summary>
    /// Shape of the service's plain JSON replies. GetAuthToken reads the bearer token from
    /// txnOutCome, and ScanAPIResponse reads all three fields from bodies that come with a status
    /// other than 200 or 202.
    /// </summary>
    public class TxnResp
    {
        public bool isSuccess { get; set; }
        public string txnOutCome { get; set; }
        public string ErrorCode { get; set; }
    }
    public class TxnRespWithClientInfoId
    {
        public bool IsSuccess { get; set; }
        public int clientInfoId { get; set; }
        public string ErrorMsg { get; set; }
    }
    public class TxnRespWithInvNo
    {
        public bool isSuccess { get; set; }
        public string txnOutCome { get; set; }
        public string InvNo { get; set; }
        public string InvNoWithPrefix { get; set; }
        public string ErrorCode { get; set; }
    }
    /// <summary>
    /// Generic result returned by RegistrationApi, with RespObj left null when no data was decoded.
    /// Deriving from EventArgs lets the same object be raised directly as an event payload.
    /// </summary>
    public class TxnRespWithObj<T> : EventArgs
    {
        #region Props
        public bool IsSuccess { get; set; }
        public string TxnOutcome { get; set; }
        public T RespObj { get; set; }
        public string ErrorCode { get; set; }
        #endregion

    }
    /// <summary>
    /// Envelope of successful service replies. Data carries a JSON string that callers deserialize
    /// a second time into the target type, such as RegistrationDetails or TPCRNDetails.
    /// </summary>
    public class APIResp
    {
        public string Status_cd { get; set; }
        public string Data { get; set; }
    }
    #endregion Sys
    #region License
    public class LicenseResponse
    {

        public bool IsSuccess { get; set; }
        public RegistrationDetails RegistraionDetailsWithLicense { get; set; }
        public string Error { get; set; }
    }
    /// <summary>
    /// License record decoded from the GetLicense reply. Whatever UserPassword the reply holds is
    /// overwritten with the caller's password by GetLicenseByUserID and GetLicenseByTPCRN when they
    /// succeed.
    /// </summary>
    public class RegistrationDetails
    {
        public string UserId { get; set; }
        public string UserPassword { get; set; }
        public DateTime? LicValidFrom { get; set; }
        public string EncLicDetail { get; set; }

    }
    /// <summary>
    /// Account data returned by the GetTPCRNDetails endpoint. GetLicenseByTPCRN logs in with
    /// RegisteredUserID and OldCRMPassword and treats an empty OldCRMPassword as a failure.
    /// </summary>
    public class TPCRNDetails
    {
        public string TPCRN { get; set; }
        public string RegisteredUserID { get; set; }
        public string RegisteredMobileNo { get; set; }
        public string OldCRMPassword { get; set; }
    }
    public class LicenseDetails
    {
        public string PN { get; set; }
        public string LO { get; set; }
        public DateTime? Exp { get; set; }
        public string Ver { get; set; }
        public string FE { get; set; }
    }
    /// <summary>
    /// Same fields as LicenseDetails plus two boolean flags.
    /// </summary>
    public class LicenseDetailsV2
    {
        public string PN { get; set; }
        public string LO { get; set; }
        public DateTime? Exp { get; set; }
        public string Ver { get; set; }
        public string FE { get; set; }
        public bool IsMultiuser { get; set; }
        public bool IsLicenseBlocked { get; set; }
    }
    public class SDLicFeatures
    {
        public int NoOfSign { get; set; }
        public bool EmailPwd { get; set; }
        public bool HSM { get; set; }
        public bool Remote { get; set; }
        public bool MT { get; set; }
        public bool Split { get; set; }
        public bool Merge { get; set; }
        public bool SASP { get; set; }
        public bool FileSigner { get; set; }
        public bool TokPfx { get; set; }
        public bool Barcode { get; set; }
        public bool FTP { get; set; }
    }

    public class GalreRenDigitalSignerFeatures
    {
        public bool AutoSigningFeatureWithMultifolderSetting { get; set; }
        public bool PageSplliting { get; set; }
        public bool EmailSupport { get; set; }
        public bool PasswordProtection { get; set; }
        public bool CreateSignedFolder { get; set; }
        public bool CreateProcessedFolder { get; set; }
        public bool CreateOriginDuplicateTriplicateExtraFolder { get; set; }
        public int NoOfSignature { get; set; }
        public long DoNotSignFileBelowKB { get; set; }
        public bool AdvanceSignatureDisplayOption { get; set; }
    }

    public class TDSLicenseFeatures
    {
        public long NoOfTransaction { get; set; }
    }   
    public class EnterPrizeLicenseFeatures
    {
        public string LicenseModules { get; set; }
        public string EmployeeStrength { get; set; }      
    }
    
    #endregion
    #region Token & Signature
    #region Licensing API
    /// <summary>
    /// Derives site keys that tie a license to a machine or to an application. Both public methods
    /// return Base64 of a 32-byte SHA-256 digest, which is 44 characters ending in "=".
    /// </summary>
    public static class LicenseKey
    {
        /// <summary>
        /// Hashes the UTF-8 bytes of the BIOS serial number. When WMI yields nothing, a fixed
        /// fallback string is hashed instead, so every machine without a readable serial gets the
        /// same key.
        /// </summary>
        public static string GetServerBoundSiteKey()
        {
            string hardwareId = GetBiosSerialNo();
            if (string.IsNullOrEmpty(hardwareId))
            {
                hardwareId = "#88GalreRenEnterPrize#88";
            }
            using (SHA256 sha256 = SHA256.Create())
            {
                return Convert.ToBase64String(sha256.ComputeHash(Encoding.UTF8.GetBytes(hardwareId)));
            }
        }

        /// <summary>
        /// Returns "" for null or empty input instead of hashing. Otherwise the result equals
        /// TPCrypto.GetHashKey(AssemblyName), because both hash the UTF-8 bytes with SHA-256 and
        /// Base64 the digest.
        /// </summary>
        public static string GetApplicationBoundSiteKey(string AssemblyName)
        {
            if (string.IsNullOrEmpty(AssemblyName))
            {
                return "";
            }
            using (SHA256 sha256 = SHA256.Create())
            {
                return Convert.ToBase64String(sha256.ComputeHash(Encoding.UTF8.GetBytes(AssemblyName)));
            }
        }
        /// <summary>
        /// Returns the property from the first WMI instance of the class that yields it. An
        /// instance whose property is null or missing throws inside the inner try, and the loop
        /// moves on to the next instance. Any failure to open or enumerate the class is swallowed
        /// and gives "", so callers test for "" rather than catch exceptions.
        /// </summary>
        private static string identifier(string wmiClass, string wmiProperty)
        {
            string result = "";
            try
            {
                System.Management.ManagementClass mc = new System.Management.ManagementClass(wmiClass);
                ManagementObjectCollection moc = mc.GetInstances();
                foreach (ManagementObject mo in moc)
                {
                    if (result == "")
                    {
                        try
                        {
                            result = mo[wmiProperty].ToString();
                            break;
                        }
                        catch
                        {
                        }
                    }
                }
            }
            catch
            {
            }
            return result;
        }
        /// <summary>
        /// Tries processor properties in turn until one is non-empty: UniqueId, then ProcessorId,
        /// then Name, then Manufacturer. MaxClockSpeed is appended only on the path where UniqueId
        /// and ProcessorId were both empty. For example, Name "CPU X" with speed 3400 yields "CPU
        /// X3400", while a ProcessorId hit is returned alone.
        /// </summary>
        private static string cpuId()
        {
            string retVal = "";
            try
            {
                retVal = identifier("Win32_Processor", "UniqueId");
            }
            catch { }
            if (retVal == "")
            {
                try
                {
                    retVal = identifier("Win32_Processor", "ProcessorId");
                }
                catch { }
                if (retVal == "")
                {
                    try
                    {
                        retVal = identifier("Win32_Processor", "Name");
                    }
                    catch { }
                    //Get Manufacturer
                    if (retVal == "")
                    {
                        try
                        {
                            retVal = identifier("Win32_Processor", "Manufacturer");
                        }
                        catch { }
                    }
                    //Get MaxClockSpeed
                    try
                    {
                        retVal += identifier("Win32_Processor", "MaxClockSpeed");
                    }
                    catch { }
                }
            }
            return retVal;
        }
        /// <summary>
        /// Returns the BIOS serial number from WMI, or "" when it cannot be read.
        /// GetServerBoundSiteKey relies on that "" to switch to its fallback string.
        /// </summary>
        private static string GetBiosSerialNo()
        {
            string result = "";
            try
            {
                //Get SerialNumber
                if (string.IsNullOrEmpty(result))
                {
                    result = identifier("Win32_BIOS", "SerialNumber");
                }
                else
                {
                    result += identifier("Win32_BIOS", "SerialNumber");
                }
            }
            catch { }
            return result;
        }
        /// <summary>
        /// Concatenates every identifier it can read in a fixed order: processor UniqueId,
        /// ProcessorId, BIOS serial, then baseboard serial. Empty reads add nothing, so ProcessorId
        /// "ABC" plus BIOS serial "S1" gives "ABCS1". Reordering the steps changes the resulting
        /// string.
        /// </summary>
        private static string cpuIdNew()
        {
            string retVal = "";
            //Get UniqueId
            try
            {
                retVal = identifier("Win32_Processor", "UniqueId");
            }
            catch { }
            try
            {
                if (string.IsNullOrEmpty(retVal))
                {
                    retVal = identifier("Win32_Processor", "ProcessorId");
                }
                else
                {
                    retVal += identifier("Win32_Processor", "ProcessorId");
                }
            }
            catch { }
            try
            {
                if (string.IsNullOrEmpty(retVal))
                {
                    retVal = identifier("Win32_BIOS", "SerialNumber");
                }
                else
                {
                    retVal += identifier("Win32_BIOS", "SerialNumber");
                }
            }
            catch { }
            try
            {
                if (string.IsNullOrEmpty(retVal))
                {
                    retVal = identifier("Win32_BaseBoard", "SerialNumber");
                }
                else
                {
                    retVal += identifier("Win32_BaseBoard", "SerialNumber");
                }
            }
            catch { }
            return retVal;
        }
    }

    #endregion
    #region Registration API
    /// <summary>
    /// Turns raw RestSharp responses into ApiTxnLogArgs, so that every RegistrationApi call judges
    /// success the same way.
    /// </summary>
    public static class APITools
    {
        /// <summary>
        /// The checks run in a fixed order. A 401 is handled first, so the cached token is cleared
        /// even when the body is empty, and the next authenticated call fetches a new token. An
        /// empty body is a failure. For any other status besides 200 or 202, the body is read as a
        /// TxnResp and its own flag decides the outcome; for example, 400 with
        /// {"isSuccess":false,"ErrorCode":"E1"} gives a failure with ErrCode "E1". A 200 or 202
        /// with content is a success, with ErrCode and OutcomeMsg left null.
        /// </summary>
        public static ApiTxnLogArgs ScanAPIResponse(IRestResponse response)
        {
            ApiTxnLogArgs spTxnLogArgs = null;
            if (response.StatusCode == System.Net.HttpStatusCode.Unauthorized)
            {
                RegistrationApi.CrmAuthToken = "";
                return SetAPITxnLogArgs(false, response.StatusCode.ToString(), $"{response.ErrorMessage} Auth Token Expired. Please try again.");
            }
            if (string.IsNullOrEmpty(response.Content))
            {
                return SetAPITxnLogArgs(false, "", $"Failed to get Response. Check connectivity or API settings. {response.ErrorMessage}");
            }
            if (response.StatusCode != System.Net.HttpStatusCode.OK && response.StatusCode != System.Net.HttpStatusCode.Accepted)
            {
                var txn = JsonConvert.DeserializeObject<TxnResp>(response.Content);
                spTxnLogArgs = SetAPITxnLogArgs(txn.isSuccess, txn.ErrorCode, txn.txnOutCome);
            }
            if (spTxnLogArgs != null)
            {
                return spTxnLogArgs;
            }
            else
            {
                return new ApiTxnLogArgs
                {
                    IsSuccess = true
                };
            }
        }
        /// <summary>
        /// Stamps the local time and the success flag. The error code and message are stored only
        /// when IsSuccess is false, so a success entry carries null ErrCode and OutcomeMsg even if
        /// arguments were passed.
        /// </summary>
        public static ApiTxnLogArgs SetAPITxnLogArgs(bool IsSuccess, string ErrorCode = "", string ErrorMsg = "")
        {
            ApiTxnLogArgs spTxnLogArgs = new ApiTxnLogArgs();
            spTxnLogArgs.TxnDateTime = DateTime.Now;
            spTxnLogArgs.IsSuccess = IsSuccess;
            spTxnLogArgs.AppUserName = spTxnLogArgs.AppUserName;
            if (!IsSuccess)
            {
                spTxnLogArgs.ErrCode = ErrorCode;
                spTxnLogArgs.OutcomeMsg = ErrorMsg;
            }
            return spTxnLogArgs;
        }
    }
    /// <summary>
    /// Static client for the LicenseV2 and AuthTokenV1 endpoints. Each method builds a fresh
    /// RestClient and reports errors through its return value. GetLicenseByUserID and
    /// SurrenderLicense send the shared CrmAuthToken as a bearer token.
    /// </summary>
    public class RegistrationApi
    {
        /// <summary>
        /// Base address prefixed to every endpoint path below. As a mutable static, changing it
        /// redirects every later call.
        /// </summary>
        public static string ApiBaseUrl =  "https://api.licenseportal.example/api";
        /// <summary>
        /// Process-wide bearer token. It is set from GetAuthToken when empty and reset to "" by
        /// ScanAPIResponse on a 401.
        /// </summary>
        public static string CrmAuthToken;
        
        /// <summary>
        /// Two-step lookup. It first reads the account behind a TPCRN without authentication, then
        /// logs in with the returned user ID and password through GetLicenseByUserID. When that
        /// yields a license, the inner response is returned with the password filled in. Every
        /// other path builds a new response from the local flag and message, and its RespObj stays
        /// null.
        /// </summary>
        public static TxnRespWithObj<RegistrationDetails> GetLicenseByTPCRN(string TPCRN, string SiteKey, string Location, string ProductName, string ComputerName, bool IsCloudHosted = false)
        {
            bool IsSuccess = false;
            RegistrationDetails RegistrationDetails = null;
            TPCRNDetails oTPCRN = null;
            TxnRespWithObj<RegistrationDetails> oTxnRespWlc = null;
            // Replaces the process-wide TLS setting with TLS 1.2 alone before sending; each method
            // here repeats this step.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
            string TxnStatus = "";
            try
            {
                var client = new RestClient($"{ApiBaseUrl}/LicenseV2/GetTPCRNDetails");
                // Routes the request through the system default proxy, after assigning the current
                // Windows user's default credentials to the object WebRequest.DefaultWebProxy
                // returns.
                IWebProxy defaultProxy = WebRequest.DefaultWebProxy;
                defaultProxy.Credentials = CredentialCache.DefaultCredentials;
                client.Proxy = defaultProxy;

                var request = new RestRequest(Method.GET);
                request.AddHeader("Content-Type", "application/json; charset=utf-8");
                request.RequestFormat = DataFormat.Json;
                request.AddQueryParameter("TPCRN", TPCRN);
                IRestResponse response = client.Execute(request);
                ApiTxnLogArgs spTxnLogArgs = APITools.ScanAPIResponse(response);
                // OutcomeMsg is null on success, so TxnStatus carries text only when the scan
                // failed.
                TxnStatus = spTxnLogArgs.OutcomeMsg;
                // Assigns and tests in one step, so IsSuccess already holds the scan result if
                // decoding below fails.
                if (IsSuccess = spTxnLogArgs.IsSuccess)
                {
                    try
                    {
                        var respOut = JsonConvert.DeserializeObject<APIResp>(response.Content.ToString());
                        oTPCRN = JsonConvert.DeserializeObject<TPCRNDetails>(respOut.Data);
                        // An empty password stops the flow before any login attempt.
                        if (string.IsNullOrEmpty(oTPCRN.OldCRMPassword))
                        {
                            IsSuccess = false;
                            TxnStatus = "Password for TPCRN not Retrive or might have change in new CRM.";
                        }
                        else
                        {
                            // Cloud-hosted installs send a site key hashed from the registered
                            // user ID via TPCrypto.GetHashKey, not the caller's SiteKey, so the
                            // key does not depend on the hosting machine. NewLocation is false on
                            // both paths.
                            if (IsCloudHosted)
                            {
                                oTxnRespWlc = GetLicenseByUserID(oTPCRN.RegisteredUserID, oTPCRN.OldCRMPassword, TPCrypto.GetHashKey(oTPCRN.RegisteredUserID), Location, ProductName, false, ComputerName);
                            }
                            else
                            {
                                oTxnRespWlc = GetLicenseByUserID(oTPCRN.RegisteredUserID, oTPCRN.OldCRMPassword, SiteKey, Location, ProductName, false, ComputerName);
                            }
                            // Only a success that carries data returns here; any other inner
                            // result falls through to the generic response below.
                            if (oTxnRespWlc.IsSuccess && (oTxnRespWlc.RespObj != null))
                            {
                                oTxnRespWlc.RespObj.UserPassword = oTPCRN.OldCRMPassword;
                                return oTxnRespWlc;
                            }
                        }
                    }
                    catch
                    {
                        IsSuccess = false;
                        TxnStatus = "Error decoding received data.";
                    }
                }
            }
            catch (Exception ex)
            {
                IsSuccess = false;
                TxnStatus = ex.Message;
            }
            oTxnRespWlc = new TxnRespWithObj<RegistrationDetails>
            {
                IsSuccess = IsSuccess,
                TxnOutcome = TxnStatus,
                RespObj = RegistrationDetails
            };
            return oTxnRespWlc;
        }
        /// <summary>
        /// Ensures a token, then asks GetLicense for the license that matches the product,
        /// location, site key and computer name. The reply's Data string is decoded into
        /// RegistrationDetails, and TxnStatus becomes "Success". On success the caller's Password
        /// is written into RespObj.UserPassword, so the returned object holds the login along with
        /// the license.
        /// </summary>
        public static TxnRespWithObj<RegistrationDetails> GetLicenseByUserID(string UserId, string Password, string SiteKey, string Location, string ProductName, bool NewLocation, string ComputerName)
        {
            bool IsSuccess = false;
            string TxnStatus = "";
            TxnRespWithObj<RegistrationDetails> oTxnRespWlc;
            TxnResp oTxnTokenCheck;
            RegistrationDetails RegistrationDetails = null;
            try
            {
                // Logs in only when no token is cached. If the login fails, the method returns at
                // once with GetAuthToken's message and a null RespObj. A stale token reaches
                // ScanAPIResponse's 401 branch, which clears it without retrying here.
                if (string.IsNullOrEmpty(CrmAuthToken))
                {
                    oTxnTokenCheck = GetAuthToken(UserId, Password);
                    if (oTxnTokenCheck.isSuccess)
                    {
                        CrmAuthToken = oTxnTokenCheck.txnOutCome;
                    }
                    else
                    {
                        return new TxnRespWithObj<RegistrationDetails>
                        {
                            IsSuccess = oTxnTokenCheck.isSuccess,
                            TxnOutcome = oTxnTokenCheck.txnOutCome
                        };
                    }
                }

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                var client = new RestClient($"{ApiBaseUrl}/LicenseV2/GetLicense");
                IWebProxy defaultProxy = WebRequest.DefaultWebProxy;
                defaultProxy.Credentials = CredentialCache.DefaultCredentials;
                client.Proxy = defaultProxy;

                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", $"Bearer {CrmAuthToken}");
                request.AddHeader("Content-Type", "application/json; charset=utf-8");
                request.RequestFormat = DataFormat.Json;
                request.AddQueryParameter("ProductName", ProductName);
                request.AddQueryParameter("Location", Location);
                request.AddQueryParameter("SiteKey", SiteKey);
                request.AddQueryParameter("ComputerName", ComputerName);
                // Convert.ToString of a bool sends "True" or "False".
                request.AddQueryParameter("NewLocation", Convert.ToString(NewLocation));
                IRestResponse response = client.Execute(request);
                ApiTxnLogArgs spTxnLogArgs = APITools.ScanAPIResponse(response);
                TxnStatus = spTxnLogArgs.OutcomeMsg;
                if (IsSuccess = spTxnLogArgs.IsSuccess)
                {
                    try
                    {
                        var respOut = JsonConvert.DeserializeObject<APIResp>(response.Content.ToString());
                        // Data is itself a JSON string, so it is deserialized a second time into
                        // the license record.
                        RegistrationDetails = JsonConvert.DeserializeObject<RegistrationDetails>(respOut.Data);
                        TxnStatus = "Success";
                    }
                    catch
                    {
                        IsSuccess = false;
                        TxnStatus = "Error decoding received data.";
                    }
                }
            }
            catch (Exception ex)
            {
                IsSuccess = false;
                TxnStatus = ex.Message;
            }
            oTxnRespWlc = new TxnRespWithObj<RegistrationDetails>
            {
                IsSuccess = IsSuccess,
                TxnOutcome = TxnStatus,
                RespObj = RegistrationDetails
            };
            if(oTxnRespWlc.IsSuccess && oTxnRespWlc.RespObj != null)
            {
                oTxnRespWlc.RespObj.UserPassword = Password;
            }
            return oTxnRespWlc;
        }
        /// <summary>
        /// Same TPCRN lookup as the first step of GetLicenseByTPCRN. It returns the decoded
        /// TPCRNDetails without logging in, and RespObj stays null on any failure.
        /// </summary>
        public static TxnRespWithObj<TPCRNDetails> GetTPCRNDetailsFromOldCRM(string TPCRN)
        {
            bool IsSuccess = false;
            string TxnStatus = "";
            TPCRNDetails LicDetails = null;
            try
            {
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                var client = new RestClient($"{ApiBaseUrl}/LicenseV2/GetTPCRNDetails");
                IWebProxy defaultProxy = WebRequest.DefaultWebProxy;
                defaultProxy.Credentials = CredentialCache.DefaultCredentials;
                client.Proxy = defaultProxy;

                var request = new RestRequest(Method.GET);
                request.AddHeader("Content-Type", "application/json; charset=utf-8");
                request.RequestFormat = DataFormat.Json;
                request.AddQueryParameter("TPCRN", TPCRN);
                IRestResponse response = client.Execute(request);
                ApiTxnLogArgs spTxnLogArgs = APITools.ScanAPIResponse(response);
                TxnStatus = spTxnLogArgs.OutcomeMsg;
                if (IsSuccess = spTxnLogArgs.IsSuccess)
                {

                    try
                    {
                        var respOut = JsonConvert.DeserializeObject<APIResp>(response.Content.ToString());
                        LicDetails = JsonConvert.DeserializeObject<TPCRNDetails>(respOut.Data);
                    }
                    catch
                    {
                        IsSuccess = false;
                        TxnStatus = "Error decoding received data.";
                    }
                }
            }
            catch (Exception ex)
            {
                IsSuccess = false;
                TxnStatus = ex.Message;
            }
            return new TxnRespWithObj<TPCRNDetails>
            {
                IsSuccess = IsSuccess,
                TxnOutcome = TxnStatus,
                RespObj = LicDetails
            };
        }
        /// <summary>
        /// Releases the license for this product, location and site key, after ensuring a token in
        /// the same way as GetLicenseByUserID. A token failure returns GetAuthToken's own TxnResp.
        /// The outcome text comes from ScanAPIResponse, so it is null when the surrender succeeds.
        /// </summary>
        public static TxnResp SurrenderLicense(string UserId, string Password, string ProductName,string SiteKey,string Location)
        {
            TxnResp oTxnResp = new TxnResp();
            ApiTxnLogArgs oTxnLog = null;
            try
            {
                TxnResp oTxnTokenCheck;
                if (string.IsNullOrEmpty(CrmAuthToken))
                {
                    oTxnTokenCheck = GetAuthToken(UserId, Password);
                    if (oTxnTokenCheck.isSuccess)
                    {
                        CrmAuthToken = oTxnTokenCheck.txnOutCome;
                    }
                    else
                    {
                        return oTxnTokenCheck;
                    }
                }
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                var client = new RestClient($"{ApiBaseUrl}/LicenseV2/SurrenderLicense");
                IWebProxy defaultProxy = WebRequest.DefaultWebProxy;
                defaultProxy.Credentials = CredentialCache.DefaultCredentials;
                client.Proxy = defaultProxy;

                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", $"Bearer {CrmAuthToken}");
                request.AddHeader("Content-Type", "application/json; charset=utf-8");
                request.RequestFormat = DataFormat.Json;
                request.AddQueryParameter("ProductName", ProductName);
                request.AddQueryParameter("Location", Location);
                request.AddQueryParameter("SiteKey", SiteKey);
                IRestResponse response = client.Execute(request);
                oTxnLog = APITools.ScanAPIResponse(response);
                oTxnResp.isSuccess = oTxnLog.IsSuccess;
                oTxnResp.txnOutCome = oTxnLog.OutcomeMsg;
            }
            catch (Exception ex)
            {
                oTxnResp.isSuccess = false;
                oTxnResp.txnOutCome = ex.Message;
            }
            return oTxnResp;
        }
        /// <summary>
        /// Posts UserId and Password as a JSON body and returns the server's TxnResp, whose
        /// txnOutCome holds the bearer token when isSuccess is true. An empty body or a non-200
        /// status is thrown and caught locally. The catch keeps any message the server sent and
        /// uses the exception text only when txnOutCome is null.
        /// </summary>
        public static TxnResp GetAuthToken(string UserId, string Password)
        {
            TxnResp oTxnResp = new TxnResp { isSuccess = false };
            try
            {
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                var client = new RestClient($"{ApiBaseUrl}/AuthTokenV1/AuthToken");
                var request = new RestRequest(Method.POST);
                request.AddHeader("Content-Type", "application/json; charset=utf-8");
                request.AddJsonBody(new { UserId, Password });
                IRestResponse response = client.Execute(request);
                if (string.IsNullOrEmpty(response.Content))
                {
                    throw new Exception("Failed to get Response. Check connectivity or API settings.");
                }
                // Deserializing before the status check lets the thrown message include the
                // server's txnOutCome.
                oTxnResp = JsonConvert.DeserializeObject<TxnResp>(response.Content.ToString());
                if (response.StatusCode != System.Net.HttpStatusCode.OK)
                {
                    throw new Exception($"{response.StatusCode} - {response.StatusDescription} - {oTxnResp.txnOutCome}");
                }
            }
            catch (Exception ex)
            {
                oTxnResp.txnOutCome = oTxnResp.txnOutCome ?? ex.Message;
            }
            return oTxnResp;
        }
        /// <summary>
        /// Asks the service about a site key for this user, location, product and host name,
        /// without a token. The return value is ScanAPIResponse's ErrCode: the server's code on an
        /// error body, "Unauthorized" on a 401, "" on an empty body or an exception, and null on a
        /// 200 or 202 reply.
        /// </summary>
        public static string CheckSiteKey(string UserId, string Location, string SiteKey, string ProductName)
        {
            TxnResp oTxnTokenCheck = new TxnResp();
            string spName = "";
            try
            {
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
                var client = new RestClient($"{ApiBaseUrl}/LicenseV2/CheckSiteKey");
                var request = new RestRequest(Method.GET);
                request.AddHeader("Content-Type", "application/json; charset=utf-8");
                request.RequestFormat = DataFormat.Json;
                request.AddQueryParameter("UserId", UserId);
                request.AddQueryParameter("Location", Location);
                request.AddQueryParameter("SiteKey", SiteKey);
                request.AddQueryParameter("ProductName", ProductName);
                request.AddQueryParameter("HostName", Environment.MachineName);
                IRestResponse response = client.Execute(request);
                ApiTxnLogArgs spTxnLogArgs = APITools.ScanAPIResponse(response);
                string TxnStatus = spTxnLogArgs.OutcomeMsg;
                spName = spTxnLogArgs.ErrCode;
            }
            catch (Exception)
            {
            }           
            return spName;
        }
    }
    #endregion
    public static class TPCrypto
    {
        /// <summary>
        /// Decodes the Base64 ciphertext and key, decrypts with AES in ECB mode with PKCS7 padding,
        /// and reads the plaintext as UTF-8. ECB uses no IV, hence the null. The decoded key must
        /// be 16, 24 or 32 bytes, and a wrong key usually surfaces as a padding
        /// CryptographicException. Bad Base64 throws FormatException, and nothing is caught here.
        /// </summary>
        public static string AesDecryptBase64ToUTF8(string respLoad, string key)
        {
            using (AesManaged cryptor = new AesManaged())
            {
                cryptor.Padding = PaddingMode.PKCS7;
                cryptor.Mode = CipherMode.ECB;
                byte[] data = Convert.FromBase64String(respLoad);
                ICryptoTransform dec = cryptor.CreateDecryptor(Convert.FromBase64String(key), null);
                return Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 0, data.Length));
            }
        }
        /// <summary>
        /// Returns the SHA-256 digest of the UTF-8 bytes, Base64-encoded to 44 characters. The same
        /// input always gives the same key, which is how GetLicenseByTPCRN derives a stable cloud
        /// site key from a user ID. Null input throws.
        /// </summary>
        public static string GetHashKey(string data)
        {
            using (SHA256 sha256 = SHA256.Create())
            {
                return Convert.ToBase64String(sha256.ComputeHash(Encoding.UTF8.GetBytes(data)));
            }
        }
    }
    #endregion
}
