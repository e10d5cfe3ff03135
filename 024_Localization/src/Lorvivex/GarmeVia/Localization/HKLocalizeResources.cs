using System.Windows.Controls;
using WPFLocalizeExtension.Extensions;

namespace Lorvivex.GarmeVia.Localization
{
    /// <summary>
    /// Looks up entries in the HKLocationSet resource through WPFLocalizeExtension, following its
    /// current culture.
    /// </summary>
    public static class HKLocalizeResources 
    {

        /// <summary>
        /// Assembly, dictionary and key are joined with colons.
        /// </summary>
        private static readonly string _address = "Lorvivex.GarmeVia.Localization:HKLocationSet:{0}";

        public static string GetString(string key)
        {
            string addressLoc = string.Format(_address, key);
            return LocExtension.GetLocalizedValue<string>(addressLoc, null, null);
        }

        public static Image GetImage(string key)
        {
            string addressLoc = string.Format(_address, key);
            Image localizedValue = LocExtension.GetLocalizedValue<Image>(addressLoc, null, null);
            return localizedValue;
        }

    }

}
