/*
 * Takes one parameter from the process command line and returns it through the ref argument. The
 * argument is left unchanged when no arguments are given, and any exception is shown in a message
 * box.
 */
using System;

namespace DigitalizacionGarmeViaPreview
{
    public class ManejadorLineaComando
    {
        public ManejadorLineaComando()
        { }

        public void Ejecutar(ref string Parametero)
        {   
            try
            {
                string[] comandos = null;

                comandos = Environment.GetCommandLineArgs();
                // Element 0 is the executable path. A single user argument is taken as is; with
                // two or more, the first is skipped, so "app A B C" yields "B C". Quotes are
                // stripped only from the second argument.
                if (comandos.Length > 1)
                {
                    /*
                     * Ojo, estos códigos empiezan en la posición 1
                     */
                    if (comandos.Length == 2)
                    {
                        Parametero = comandos[1].Replace("\"", "");
                    }
                    else if (comandos.Length == 3)
                    {
                        Parametero =  comandos[2].Replace("\"", "");
                    }
                    else if (comandos.Length > 3)
                    {
                        Parametero = comandos[2].Replace("\"", "");

                        for (int i = 3;  i < comandos.Length; i++)
                            Parametero = Parametero + " " + comandos[i];
                    }

                }
            }

            catch (Exception ex)
            {
                System.Windows.MessageBox.Show(ex.Message);
            }

        }
    }
}
