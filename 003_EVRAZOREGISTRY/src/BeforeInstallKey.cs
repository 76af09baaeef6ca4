/*
 * Writes the initial license values under the current user's SOFTWARE\EvraZoSetup\EVRAZO key, but
 * only while the supplied expiry date has not passed. The seven-argument constructor keeps the
 * secret parts, expiry date and license name, which Registry_Generator encodes when it runs. Each
 * value is written only when absent, so a repeated run keeps the earlier dates and keys.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;

namespace EVRAZO.REGISTRY
{
    public class BeforeInstallKey : COMMONCOMPONENTS
    {
        private string Secret1;
        private string Secret2;
        private string Secret3;
        private string Secret4;
        private string Secret5;
        private string ExpDate;
        private string LicenseName;
        private ENCRYPTION.Encryption ENCRY;
        public BeforeInstallKey()
        {
            ENCRY = new ENCRYPTION.Encryption();
        }

        /// <summary>
        /// param1 to param5 are joined in order into AAPSK. param6 must parse as a date both in
        /// Before_Install_Validator and in Conversions.ToDate. param7 is stored in AAPLT.
        /// </summary>
        public BeforeInstallKey(string param1, string param2, string param3, string param4, string param5, string param6, string param7)
        {
            ENCRY = new ENCRYPTION.Encryption();
            Secret1 = param1;
            Secret2 = param2;
            Secret3 = param3;
            Secret4 = param4;
            Secret5 = param5;
            ExpDate = param6;
            LicenseName = param7;
        }

        public bool Registry_Generator()
        {
            var obj = new BeforeInstallKey();
            // Today is formatted as MM/dd/yyyy because Before_Install_Validator parses it with
            // exactly that pattern. For example, an ExpDate of 12/31/2030 checked on 01/15/2030
            // gives a negative day difference and passes, and a check on the expiry day itself
            // gives 0 and also passes.
            if (obj.Before_Install_Validator(Strings.Format(DateAndTime.Now, "MM/dd/yyyy"), ExpDate))
            {
                // The EvraZoSetup key must already exist here; CreateSubKey leaves an existing
                // EVRAZO key and its values in place.
                var regKey = Registry.CurrentUser.OpenSubKey(@"SOFTWARE\EvraZoSetup", true);
                regKey.CreateSubKey("EVRAZO");
                regKey.Close();
                regKey = Registry.CurrentUser.OpenSubKey(@"SOFTWARE\EvraZoSetup\EVRAZO", true);
                if (regKey.GetValue("AAPSD") == null)
                    regKey.SetValue("AAPSD", ENCRY.EncodeEncryption(Strings.Format(DateAndTime.Now, "MM/dd/yyyy")));
                if (regKey.GetValue("AAPED") == null)
                    regKey.SetValue("AAPED", ENCRY.EncodeEncryption(Strings.Format(Conversions.ToDate(ExpDate), "MM/dd/yyyy")));
                if (regKey.GetValue("AAPCD") == null)
                    regKey.SetValue("AAPCD", ENCRY.EncodeEncryption(Strings.Format(DateAndTime.Now, "MM/dd/yyyy")));
                if (regKey.GetValue("AAPSK") == null)
                    regKey.SetValue("AAPSK", ENCRY.EncodeEncryption(Secret1 + Secret2 + Secret3 + Secret4 + Secret5));
                if (regKey.GetValue("AAPLT") == null)
                    regKey.SetValue("AAPLT", ENCRY.EncodeEncryption(LicenseName));
                if (regKey.GetValue("AAPPN") == null)
                    regKey.SetValue("AAPPN", "EVRAZO");
                regKey.Close();
                // These EVRAZOAPP values are only updated when the key and the value already
                // exist; nothing is created here.
                regKey = Registry.CurrentUser.OpenSubKey(@"SOFTWARE\EvraZoSetup\EVRAZOAPP\APMAKEL", true);
                if (regKey != null)
                {
                    if (regKey.GetValue("APMAKEL") != null)
                        regKey.SetValue("APMAKEL", ENCRY.EncodeEncryption(Conversions.ToString(DateAndTime.Now.Ticks)));
                    regKey.Close();
                }
                regKey = Registry.CurrentUser.OpenSubKey(@"SOFTWARE\EvraZoSetup\EVRAZOAPP\APMAKED", true);
                if (regKey != null)
                {
                    if (regKey.GetValue("APMAKED") != null)
                        regKey.SetValue("APMAKED", ENCRY.EncodeEncryption("DA"));
                    regKey.Close();
                }

                // True means only that the expiry check passed; values that were already present
                // stay unchanged.
                return true;
            }
            else
            {
                return false;
            }
        }
    }
}
