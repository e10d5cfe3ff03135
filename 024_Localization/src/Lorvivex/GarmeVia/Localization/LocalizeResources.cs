/*
 * Looks up localized strings and bitmaps in the LocationSet dictionary via LocExtension, building
 * each address from a fixed assembly and dictionary prefix plus the caller's key.
 */
using System.Windows.Controls;
using System.Windows.Media.Imaging;
using WPFLocalizeExtension.Extensions;

namespace Lorvivex.GarmeVia.Localization
{
    public static class LocalizeResources 
    {

        private static readonly string _address = "Lorvivex.GarmeVia.Localization:LocationSet:{0}";

        public static string GetString(string key)
        {
            string addressLoc = string.Format(_address, key);
            // For key "Buscar" the address is "Lorvivex.GarmeVia.Localization:LocationSet:Buscar".
            return LocExtension.GetLocalizedValue<string>(addressLoc, null, null);
        }

        public static Image GetImage(string key)
        {
            string addressLoc = string.Format(_address, key);
            BitmapSource source = LocExtension.GetLocalizedValue<BitmapSource>(addressLoc, null, null);
            // A missing bitmap yields null rather than an empty Image.
            Image localizedValue = source == null ? null : new Image { Source = source };
            return localizedValue;
        }

    }

}
