namespace Dorrinex.App.TerminReminder.My
{
    
    [global::Microsoft.VisualBasic.HideModuleName()]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal sealed partial class MySettingsProperty
    {
        
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")]
        internal static global::Dorrinex.App.TerminReminder.My.MySettings Settings
        {
            get
            {
                return global::Dorrinex.App.TerminReminder.My.MySettings.Default;
            }
        }
    }
}
