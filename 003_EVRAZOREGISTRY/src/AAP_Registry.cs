using System;

namespace EVRAZO.REGISTRY
{
    /// <summary>
    /// Licence state of the stored registration: KEYREGISTER while no key is stored (evaluation
    /// copy), REGISTEROK while it validates, RENEWLICENSE when it is stored but fails.
    /// </summary>
    public class AAP_Registry
    {
        /// <summary>Set by the renew form's Trial: the expired copy goes on with reports blocked.</summary>
        public static bool RenewStatus { get; set; }

        private readonly AFTERINSTALLKEY AIK = new AFTERINSTALLKEY();

        /// <summary>
        /// Each check moves the stored last-used date to today (after the clock check), so the
        /// expiry is measured against the day the program runs.
        /// </summary>
        public string REGISTRY_STATUS()
        {
            if (AIK.Registry_Finder()) return "KEYREGISTER";
            try
            {
                return AIK.Registry_After_Finder_Validator() ? "REGISTEROK" : "RENEWLICENSE";
            }
            catch (Exception)
            {
                // An unreadable or malformed stored value is a failed licence.
                return "RENEWLICENSE";
            }
        }

        /// <summary>
        /// Asked when the status is not REGISTEROK: the unregistered copy runs as an evaluation copy,
        /// a failed registration only when Trial was chosen on the renew form.
        /// </summary>
        public bool Validator()
        {
            return AIK.Registry_Finder() || RenewStatus;
        }

        /// <summary>The clock check: today must not be before the stored last-used date.</summary>
        public bool Validator_OK()
        {
            if (AIK.Registry_Finder()) return true;
            try
            {
                return AIK.After_Install_Validator();
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
