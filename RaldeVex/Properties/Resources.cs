namespace RaldeVex.Properties {
    using System.Drawing;
    using System.IO;

    /// <summary>
    ///   Resources of the application that are embedded as files in the assembly.
    /// </summary>
    internal class Resources {

        private Resources() {
        }

        /// <summary>
        ///   The icon of the title bar, read anew from Properties/TitleBarIcon.ico on each use.
        /// </summary>
        internal static Icon TitleBarIcon {
            get {
                using (Stream stream = typeof(Resources).Assembly.GetManifestResourceStream("RaldeVex.Properties.TitleBarIcon.ico")) {
                    return new Icon(stream);
                }
            }
        }
    }
}
