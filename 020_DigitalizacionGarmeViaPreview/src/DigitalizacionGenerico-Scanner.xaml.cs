/*
 * Defines the WPF application class and an STA entry point that creates one instance and starts
 * its dispatcher loop with Run, which returns when the application shuts down.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Shapes;
using Microsoft.Win32;
using TwainGarmeViaPreview;
using System.Windows.Threading;
using System.Windows.Media.Animation;
using System.Diagnostics;
using Microsoft.VisualBasic;
using System.IO;
using Path = System.IO.Path;


namespace DigitalizacionGarmeViaPreview
{
    public class Application : System.Windows.Application
    {
        public Application()
        {
        }

        /// <summary>
        /// Builds a new Visual Basic AssemblyInfo over this executable on every access, exposing
        /// its title, version and similar metadata.
        /// </summary>
        internal global::Microsoft.VisualBasic.ApplicationServices.AssemblyInfo Info
        {
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            get
            {
                return new global::Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(global::System.Reflection.Assembly.GetExecutingAssembly());
            }
        }

        /// <summary>
        /// WPF needs its UI thread to be a single-threaded apartment.
        /// </summary>
        [global::System.STAThreadAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("PresentationBuildTasks", "4.0.0.0")]
        public static void Main()
        {
            DigitalizacionGarmeViaPreview.Application app = new DigitalizacionGarmeViaPreview.Application();
            app.Run();
        }
    }
}
