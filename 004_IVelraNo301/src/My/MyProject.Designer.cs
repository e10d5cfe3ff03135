namespace IVelraNo_3_0_1.My
{
    /// <summary>
    /// The My objects the files use (My.MyProject.Application).
    /// </summary>
    [global::Microsoft.VisualBasic.HideModuleNameAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "11.0.0.0")]
    internal static class MyProject
    {
        private static MyApplication _application;

        internal static MyApplication Application
        {
            [global::System.Diagnostics.DebuggerHidden()]
            get
            {
                if (_application == null)
                {
                    _application = new MyApplication();
                }
                return _application;
            }
        }
    }
}
