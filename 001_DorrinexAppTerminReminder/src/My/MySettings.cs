namespace Dorrinex.App.TerminReminder.My
{
    /// <summary>
    /// The program's own settings; it keeps none of its own yet.
    /// </summary>
    internal sealed partial class MySettings : global::System.Configuration.ApplicationSettingsBase
    {
        private static MySettings defaultInstance = (MySettings)Synchronized(new MySettings());

        public static MySettings Default
        {
            get
            {
                return defaultInstance;
            }
        }
    }
}
