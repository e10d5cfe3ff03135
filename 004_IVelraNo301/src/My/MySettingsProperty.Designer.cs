namespace IVelraNo_3_0_1.My {
    
    
    [global::Microsoft.VisualBasic.HideModuleNameAttribute()]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal sealed class MySettingsProperty {
        
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")]
        internal static global::IVelraNo_3_0_1.My.MySettings Settings {
            get {
                return global::IVelraNo_3_0_1.My.MySettings.Default;
            }
        }
    }
}
