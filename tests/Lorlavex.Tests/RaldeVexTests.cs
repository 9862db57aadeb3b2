/*
 * Checks the embedded images: each GetImageNN decodes its private ImageBytesNN array into an n by
 * n image and returns the same cached instance on later calls, and the title bar icon converts to
 * a 16 by 16 bitmap.
 */
using System.Drawing;
using System.IO;
using System.Reflection;
using Imaging.Embedded;
using Xunit;

namespace Lorlavex.Tests
{
	public class RaldeVexTests
	{
		[Fact]
		public void EachImageDecodesItsOwnBytesOnceAndIsCached()
		{
			for (int n = 1; n <= 15; n++)
			{
				string nn = n.ToString("00");
				// The private byte array is read by reflection so the accessor's result can be
				// compared with an independent decode.
				byte[] bytes = (byte[])typeof(ImageResources).GetField("ImageBytes" + nn, BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
				var getImage = typeof(ImageResources).GetMethod("GetImage" + nn);
				Image image = (Image)getImage.Invoke(null, null);
				using (Image expected = Image.FromStream(new MemoryStream(bytes)))
					Assert.Equal(expected.Size, image.Size);
				Assert.Equal(new Size(n, n), image.Size);
				Assert.Same(image, getImage.Invoke(null, null));
			}
		}

		[Fact]
		public void TitleBarIconIsUsable()
		{
			using (Icon icon = ImageResources.GetTitleBarIcon())
			using (Bitmap bitmap = icon.ToBitmap())
				Assert.Equal(new Size(16, 16), bitmap.Size);
		}
	}
}
