/*
 * Fills the byte arrays that the other half of ImageResources decodes. The static constructor runs
 * before any GetImageNN first reads its field, so each readonly ImageBytesNN is set once, to a PNG
 * encoded in memory, and the getters never see null bytes.
 */
namespace Imaging.Embedded {
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.IO;

    internal sealed partial class ImageResources {

        /// <summary>
        ///   The art is not in the source: each image is a blank placeholder PNG, image NN being
        ///   NN pixels square.
        /// </summary>
        static ImageResources() {
            ImageBytes01 = BlankPng(1);
            ImageBytes02 = BlankPng(2);
            ImageBytes03 = BlankPng(3);
            ImageBytes04 = BlankPng(4);
            ImageBytes05 = BlankPng(5);
            ImageBytes06 = BlankPng(6);
            ImageBytes07 = BlankPng(7);
            ImageBytes08 = BlankPng(8);
            ImageBytes09 = BlankPng(9);
            ImageBytes10 = BlankPng(10);
            ImageBytes11 = BlankPng(11);
            ImageBytes12 = BlankPng(12);
            ImageBytes13 = BlankPng(13);
            ImageBytes14 = BlankPng(14);
            ImageBytes15 = BlankPng(15);
        }

        /// <summary>
        /// ToArray copies the encoded PNG out before both usings dispose the bitmap and the stream,
        /// so the array outlives them; size must be positive, as the Bitmap constructor throws on
        /// 0.
        /// </summary>
        private static byte[] BlankPng(int size) {
            using (Bitmap bitmap = new Bitmap(size, size))
            using (MemoryStream stream = new MemoryStream()) {
                bitmap.Save(stream, ImageFormat.Png);
                return stream.ToArray();
            }
        }
    }
}
