/*
 * Applies a gamma adjustment to an image in native code, passing the level as a double; the
 * default of 5 sits at the top of the allowed range.
 */
using System;
using System.Runtime.InteropServices;

namespace Selvolia.ImageProcessing {
	public class GammaAdjustFilter : ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunGammaAdjustFilter(IntPtr src, int width, int height, int stride, double level);
		private double mLevel = 5;

		public GammaAdjustFilter() {
        }

		public double Level {
			set {
				// Both bounds are inclusive: 0.1 and 5.0 pass, while 0.09 throws.
				if (value < 0.1 || value > 5.0) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0.1 and 5");
				}
				mLevel = value;
			}
			get {
				return mLevel;
			}
		}

		public override void Apply(GrayscaleImage source) {
			RunGammaAdjustFilter(source.Data, source.Width, source.Height, source.Stride, mLevel);
		}
	}
}
