/*
 * Adjusts the contrast of an image through a native routine, passing the stored level, which
 * starts at 20 and can only be set within -100 to 100.
 */
using System;

using System.Runtime.InteropServices;

namespace Selvolia.ImageProcessing {
	public class ContrastFilter : ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunContrastFilter(IntPtr src, int width, int height, int stride, int level);
		private int mLevel = 20;

		public ContrastFilter() {
        }

		public int Level {
			set {
				// An out-of-range value throws before assignment, so mLevel keeps its earlier
				// value.
				if (value < -100 || value > 100) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between -100 and 100.");
				}
				mLevel = value;
			}
			get {
				return mLevel;
			}
		}

		public override void Apply(GrayscaleImage source) {
			RunContrastFilter(source.Data, source.Width, source.Height, source.Stride, mLevel);
		}
	}
}
