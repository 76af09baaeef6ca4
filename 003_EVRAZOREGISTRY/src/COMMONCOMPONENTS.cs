/*
 * Runs shared license checks over the encoded values in the current user's
 * SOFTWARE\EvraZoSetup\EVRAZO key. Registry_Validator decodes five values into the Reg* fields and
 * hands them to RegEdit_Validator. That method checks the order of the dates and ties parts of the
 * serial key to the license name and the expiry year. Before_Install_Validator compares an expiry
 * with a given date before the key exists, and After_Install_Validator compares the stored AAPCD
 * date with today. The Reg* fields keep the last values read and are shared by these methods on
 * one instance.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;
using System;
using System.Globalization;
using System.Threading;

namespace EVRAZO.REGISTRY
{
    public class COMMONCOMPONENTS
    {
        private string RegSD;
        private string RegED;
        private string RegCD;
        private string RegSK;
        private string RegLT;
        private ENCRYPTION.Encryption ENCRY;

        public COMMONCOMPONENTS()
        {
            ENCRY = new ENCRYPTION.Encryption();
        }

        /// <summary>
        /// Adds up the character code of each character, reading them one-based through Mid. An
        /// empty string gives 0, and the checked addition throws OverflowException instead of
        /// wrapping. For example, "AB" gives 65 + 66 = 131.
        /// </summary>
        public int ASCII_LICENSE(string Licensetext)
        {
            int nLen = Licensetext.Length;
            var nASCII = 0;
            for (int nChar = 0, loopTo = nLen - 1; nChar <= loopTo; nChar++)
                nASCII = checked(nASCII + Strings.Asc(Strings.Mid(Licensetext, nChar + 1, 1)));
            return nASCII;
        }

        public bool Registry_Validator()
        {
            // A missing value clears IsValid, but the remaining values are still read.
            // RegEdit_Validator runs only when all five are present.
            var IsValid = true;
            RegistryKey regKey;
            regKey = Registry.CurrentUser.OpenSubKey(@"SOFTWARE\EvraZoSetup\EVRAZO", true);
            if (regKey.GetValue("AAPSD") != null)
                RegSD = ENCRY.DecodeEncryption(Conversions.ToString(regKey.GetValue("AAPSD")));
            else
            {
                IsValid = false;
            }

            if (regKey.GetValue("AAPED") != null)
                RegED = ENCRY.DecodeEncryption(Conversions.ToString(regKey.GetValue("AAPED")));
            else
            {
                IsValid = false;
            }

            if (regKey.GetValue("AAPCD") != null)
                RegCD = ENCRY.DecodeEncryption(Conversions.ToString(regKey.GetValue("AAPCD")));
            else
            {
                IsValid = false;
            }

            if (regKey.GetValue("AAPSK") != null)
                RegSK = ENCRY.DecodeEncryption(Conversions.ToString(regKey.GetValue("AAPSK")));
            else
            {
                IsValid = false;
            }

            if (regKey.GetValue("AAPLT") != null)
                RegLT = ENCRY.DecodeEncryption(Conversions.ToString(regKey.GetValue("AAPLT")));
            else
            {
                IsValid = false;
            }

            regKey.Close();
            if (IsValid)
                return RegEdit_Validator(RegSD, RegED, RegCD, RegSK, RegLT);
            return IsValid;
        }

        public bool RegEdit_Validator(string StartDate, string ExpiryDate, string CurrentDate, string SerialKey, string LicenseTo)
        {
            // Sets the invariant culture on the calling thread and leaves it set, so IsDate and
            // DateDiff read the MM/dd/yyyy strings month-first.
            Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
            if (!(Information.IsDate(StartDate) & Information.IsDate(ExpiryDate) & Information.IsDate(CurrentDate))) return false;

            {
                // The expiry must be at least one day after CurrentDate. For example, an expiry of
                // 03/10/2030 with a current date of 03/10/2030 gives 0 and fails.
                if (DateAndTime.DateDiff("d", CurrentDate, ExpiryDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) <= 0L) return false;

                {
                    // CurrentDate may not be earlier than StartDate; equal dates pass.
                    if (DateAndTime.DateDiff("d", CurrentDate, StartDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0L)
                        return false;
                    // The ninth character of the serial key must match the first character of the
                    // license name, compared case-sensitively under the culture set above.
                    if (string.Compare(Strings.Mid(SerialKey, 9, 1), Strings.Mid(LicenseTo, 1, 1)) != 0) return false;

                    {
                        // Characters 10 to 12 are read as hexadecimal and must equal the expiry
                        // year. For example, "7EE" is 2030, which matches an expiry of 12/31/2030.
                        // Non-hex characters make Convert.ToInt64 throw.
                        if (Operators.CompareString(Conversions.ToString(Convert.ToInt64(Strings.Mid(SerialKey, 10, 3), 16)), Strings.Format(Conversions.ToDate(ExpiryDate), "yyyy"), false) != 0)
                            return false;
                        return true;
                    }
                }
            }
        }

        public bool Before_Install_Validator(string CurrentDate, string ExpiryDate)
        {
            // Returns false only when CurrentDate is strictly after ExpiryDate. CurrentDate must
            // match MM/dd/yyyy exactly, while ExpiryDate accepts any invariant-culture date form.
            if (DateAndTime.DateDiff("d", DateTime.Parse(ExpiryDate, CultureInfo.InvariantCulture), DateTime.ParseExact(CurrentDate, "MM/dd/yyyy", CultureInfo.InvariantCulture), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0L)
                return false;
            return true;
        }

        public bool After_Install_Validator()
        {
            RegistryKey regKey;
            regKey = Registry.CurrentUser.OpenSubKey(@"SOFTWARE\EvraZoSetup\EVRAZO", true);
            // If AAPCD is missing, RegCD keeps whatever an earlier call on this instance left in
            // it.
            if (regKey.GetValue("AAPCD") != null)
                RegCD = ENCRY.DecodeEncryption(Conversions.ToString(regKey.GetValue("AAPCD")));
            regKey.Close();
            // Fails when today is earlier than the stored AAPCD date. For example, a stored
            // 05/02/2030 checked on 05/01/2030 gives -1 and fails.
            if (DateAndTime.DateDiff("d", RegCD, Strings.Format(DateAndTime.Now, "MM/dd/yyyy"), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0L)
                return false;
            return true;
        }
    }
}
