namespace SEFITPlugInAPI
{
    public interface IPlugin
    {
        /// <summary>
        /// name of the action the plugin offers
        /// </summary>
        string ActionName { get; }
        /// <summary>
        /// Both folder paths are handed over before Initialize is called.
        /// </summary>
        void SetSEFITPath(string path1, string path2);
        /// <summary>
        /// Both arguments are passed by ref, so the plug-in may replace the host reference or the
        /// image it was given.
        /// </summary>
        void Initialize(ref IHost obj, ref System.Drawing.Bitmap PlugInimg);
    }
}
