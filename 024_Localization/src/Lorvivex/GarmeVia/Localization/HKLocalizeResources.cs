/*
 * Looks up localized text and images in the HKLocationSet dictionary through
 * WPFLocalizeExtension's LocExtension, using an "assembly:dictionary:key" address built from the
 * given key; GetImage returns null when no bitmap is found.
 */
using System.Windows.Controls;
using System.Windows.Media.Imaging;
using WPFLocalizeExtension.Extensions;

namespace Lorvivex.GarmeVia.Localization
{
    public static class HKLocalizeResources 
    {

        private static readonly string _address = "Lorvivex.GarmeVia.Localization:HKLocationSet:{0}";

        public static string GetString(string key)
        {
            // For key "Titulo" this yields "Lorvivex.GarmeVia.Localization:HKLocationSet:Titulo".
            string addressLoc = string.Format(_address, key);
            return LocExtension.GetLocalizedValue<string>(addressLoc, null, null);
        }

        public static Image GetImage(string key)
        {
            string addressLoc = string.Format(_address, key);
            BitmapSource source = LocExtension.GetLocalizedValue<BitmapSource>(addressLoc, null, null);
            // Builds a new Image on every call, since a WPF element can have only one parent.
            Image localizedValue = source == null ? null : new Image { Source = source };
            return localizedValue;
        }

    }

}
