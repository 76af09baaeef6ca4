/*
 * Checks whether the current user's EVRAZO registry key exists and, once it does, revalidates its
 * stored license values. Registry_After_Finder_Validator runs the inherited date check first, then
 * refreshes AAPCD and calls Registry_Validator.
 */
using Microsoft.VisualBasic;
using Microsoft.Win32;

namespace EVRAZO.REGISTRY
{
    public class AFTERINSTALLKEY : COMMONCOMPONENTS
    {
        private RegistryKey regKey;
        private ENCRYPTION.Encryption ENCRY;
        public AFTERINSTALLKEY()
        {
            ENCRY = new ENCRYPTION.Encryption();
        }

        /// <summary>
        /// Returns true when the EVRAZO key is absent, that is, before Registry_Generator has
        /// created it for this user.
        /// </summary>
        public bool Registry_Finder()
        {
            var regKey1 = Registry.CurrentUser.OpenSubKey(@"SOFTWARE\EvraZoSetup\EVRAZO", true);
            if (regKey1 is null) return true;else
            {
                return false;
            }
        }

        public bool Registry_After_Finder_Validator()
        {
            if (After_Install_Validator())
            {
                // AAPCD is rewritten only after After_Install_Validator has found today not
                // earlier than the stored date, so this path never moves that date backwards. A
                // missing AAPCD is left missing, and Registry_Validator then returns false.
                regKey = Registry.CurrentUser.OpenSubKey(@"SOFTWARE\EvraZoSetup\EVRAZO", true);
                if (regKey.GetValue("AAPCD") != null)
                    regKey.SetValue("AAPCD", ENCRY.EncodeEncryption(Strings.Format(DateAndTime.Now, "MM/dd/yyyy")));
                return Registry_Validator();
            }
            else
            {
                return false;
            }
        }
    }
}
