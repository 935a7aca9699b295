/*
 * Blurs an image through a native routine whose last argument is the pass count, taken from Level;
 * the default is 10 and 0 is accepted.
 */
using System;

using System.Runtime.InteropServices;

namespace Selvolia.ImageProcessing {
	public class GaussianBlurFilter : ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunGaussianBlurFilter(IntPtr src, int width, int height, int stride, int passes);
		private int mLevel = 10;

		public GaussianBlurFilter() {
        }

		public int Level {
			set {
				if (value < 0 || value > 100) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 100.");
				}
				mLevel = value;
			}
			get {
				return mLevel;
			}
		}

		public override void Apply(GrayscaleImage source) {
			// Any change comes back through source.Data, since no output buffer is passed.
			RunGaussianBlurFilter(source.Data, source.Width, source.Height, source.Stride, mLevel);
		}
	}
}
