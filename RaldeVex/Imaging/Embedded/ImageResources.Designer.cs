namespace Imaging.Embedded {
    using System.Drawing;
    using System.IO;

    /// <summary>
    ///   Images embedded as byte arrays, decoded on first use and cached.
    /// </summary>
    internal sealed partial class ImageResources {
        private static Image image01;
        internal static readonly byte[] ImageBytes01;
        private static Image image02;
        internal static readonly byte[] ImageBytes02;
        private static Image image03;
        internal static readonly byte[] ImageBytes03;
        private static Image image04;
        internal static readonly byte[] ImageBytes04;
        private static Image image05;
        internal static readonly byte[] ImageBytes05;
        private static Image image06;
        internal static readonly byte[] ImageBytes06;
        private static Image image07;
        internal static readonly byte[] ImageBytes07;
        private static Image image08;
        internal static readonly byte[] ImageBytes08;
        private static Image image09;
        internal static readonly byte[] ImageBytes09;
        private static Image image10;
        internal static readonly byte[] ImageBytes10;
        private static Image image11;
        internal static readonly byte[] ImageBytes11;
        private static Image image12;
        internal static readonly byte[] ImageBytes12;
        private static Image image13;
        internal static readonly byte[] ImageBytes13;
        private static Image image14;
        internal static readonly byte[] ImageBytes14;
        private static Image image15;
        internal static readonly byte[] ImageBytes15;

        private ImageResources() {
        }

        public static Image GetImage01() {
            if (image01 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes01)) {
                    Image source = Image.FromStream(stream);
                    image01 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image01;
        }

        public static Image GetImage02() {
            if (image02 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes02)) {
                    Image source = Image.FromStream(stream);
                    image02 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image02;
        }

        public static Image GetImage03() {
            if (image03 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes03)) {
                    Image source = Image.FromStream(stream);
                    image03 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image03;
        }

        public static Image GetImage04() {
            if (image04 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes04)) {
                    Image source = Image.FromStream(stream);
                    image04 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image04;
        }

        public static Image GetImage05() {
            if (image05 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes05)) {
                    Image source = Image.FromStream(stream);
                    image05 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image05;
        }

        public static Image GetImage06() {
            if (image06 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes06)) {
                    Image source = Image.FromStream(stream);
                    image06 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image06;
        }

        public static Image GetImage07() {
            if (image07 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes07)) {
                    Image source = Image.FromStream(stream);
                    image07 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image07;
        }

        public static Image GetImage08() {
            if (image08 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes08)) {
                    Image source = Image.FromStream(stream);
                    image08 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image08;
        }

        public static Image GetImage09() {
            if (image09 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes09)) {
                    Image source = Image.FromStream(stream);
                    image09 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image09;
        }

        public static Image GetImage10() {
            if (image10 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes10)) {
                    Image source = Image.FromStream(stream);
                    image10 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image10;
        }

        public static Image GetImage11() {
            if (image11 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes11)) {
                    Image source = Image.FromStream(stream);
                    image11 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image11;
        }

        public static Image GetImage12() {
            if (image12 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes12)) {
                    Image source = Image.FromStream(stream);
                    image12 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image12;
        }

        public static Image GetImage13() {
            if (image13 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes13)) {
                    Image source = Image.FromStream(stream);
                    image13 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image13;
        }

        /// <summary>
        ///   Returns the title bar icon from the application resources.
        /// </summary>
        public static Icon GetTitleBarIcon() {
            return RaldeVex.Properties.Resources.TitleBarIcon;
        }

        public static Image GetImage14() {
            if (image14 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes14)) {
                    Image source = Image.FromStream(stream);
                    image14 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image14;
        }

        public static Image GetImage15() {
            if (image15 == null) {
                using (MemoryStream stream = new MemoryStream(ImageBytes15)) {
                    Image source = Image.FromStream(stream);
                    image15 = new Bitmap(source, source.Size);
                    source.Dispose();
                }
            }
            return image15;
        }
    }
}
