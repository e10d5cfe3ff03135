/*
 * Runs one scan-and-preview cycle. It takes an optional parameter from the command line and asks a
 * COM settings object for the unprocessed-files folder and whether to show the scanner form. It
 * then scans a multi-page TIFF, named after the current time, into that folder. On success it
 * starts DigiPreview.exe from the installation folder, passing the file path. Any exception ends
 * the run with an information message box.
 */
using System;
using TwainGarmeViaPreview;
using System.IO;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DigitalizacionGarmeViaPreview
{
    sealed class ModSubMain
    {
        [STAThreadAttribute()]

        public static void Main()
        {
            string sRuta = string.Empty;

            try
            {
                string sParametro = string.Empty;

                ManejadorLineaComando mlc = new ManejadorLineaComando();
                mlc.Ejecutar(ref sParametro);

                // The COM object is created from its ProgID and its members are called by name
                // through NewLateBinding, so a missing member fails only at run time.
                object objGarmeVia = Interaction.CreateObject("ObmezaGarmeVia.ClsOpcGarmeVia");

                string sRutaCarpetaSinProcesar = string.Empty;

                bool escanerMostrarFormulario = true;

                sRutaCarpetaSinProcesar = Conversions.ToString(NewLateBinding.LateGet(objGarmeVia, null, "GetCarpetaSinProcesarObmeza", new object[0], null, null, null));
                // IIf with true and false simply passes the converted flag through.
                escanerMostrarFormulario = Conversions.ToBoolean(Interaction.IIf(Conversions.ToBoolean(NewLateBinding.LateGet(objGarmeVia, null, "GetMostrarConfgEscanerDigiPreviewntn", new object[0], null, null, null)), true, false));

                Procesar objDigitalizar = new Procesar();
                objDigitalizar.EscanerMostrarFormulario = escanerMostrarFormulario;
                objDigitalizar.EscanerMostrarVentanaConfiguracion = false;

                // Hour, minute and second are zero-padded, so 09:05:07 yields "090507" and
                // different times produce different names.
                sRutaCarpetaSinProcesar = Path.Combine(sRutaCarpetaSinProcesar, Strings.Format(DateAndTime.Now, "yyyyMMdd-HHmmss") + ".tif");

                // The path goes by ref, so the file handed to DigiPreview is whatever this call
                // leaves in the variable.
                IResultado retornar = objDigitalizar.DigitalizarMultiTIFF(ref sRutaCarpetaSinProcesar);

                if (retornar.Codigo == EResultado.Correcto)
                {
                    sRuta = Conversions.ToString(NewLateBinding.LateGet(objGarmeVia, null, "GetRutaInstalacionGarmeViaObmeza", new object[0], null, null, null));
                    sRuta = Path.Combine(sRuta, "DigiPreview.exe");

                    // A non-empty parameter is appended unquoted after /I, while the file path is
                    // quoted so that spaces in it survive.
                    if (Operators.CompareString(sParametro, "", false) != 0)
                        System.Diagnostics.Process.Start(sRuta, "\"" + sRutaCarpetaSinProcesar + "\"" + " /I " + sParametro);
                    else
                    {
                        System.Diagnostics.Process.Start(sRuta, "\"" + sRutaCarpetaSinProcesar + "\"");
                    }
                }

            }
            catch (Exception ex)
            {
                System.Windows.MessageBox.Show(ex.Message, "Digitalización GarmeVia Preview", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Information);
            }
        }
    }
}
