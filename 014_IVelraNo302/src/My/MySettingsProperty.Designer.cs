namespace IVelraNo_3_0_2.My
{
	[global::Microsoft.VisualBasic.HideModuleName(), global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::Microsoft.VisualBasic.CompilerServices.StandardModule()]
	internal sealed class MySettingsProperty
	{
		[global::System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")]
		internal static global::IVelraNo_3_0_2.My.MySettings Settings
		{
			get
			{
				return global::IVelraNo_3_0_2.My.MySettings.Default;
			}
		}
	}
}
