/*
 * Runs a native mean-removal pass over an image, passing the stored level, which starts at 5 and
 * can be set from 0 through 10.
 */
using System;

using System.Runtime.InteropServices;

namespace Selvolia.ImageProcessing {
	public class MeanRemovalFilter : ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunMeanRemovalFilter(IntPtr src, int width, int height, int stride, int level);
		private int mLevel = 5;

		public MeanRemovalFilter() {
        }

		public int Level {
			set {
				if (value < 0 || value > 10) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 10.");
				}
				mLevel = value;
			}
			get {
				return mLevel;
			}
		}

		public override void Apply(GrayscaleImage source) {
			// The buffer passed in is the only place the result can go.
			RunMeanRemovalFilter(source.Data, source.Width, source.Height, source.Stride, mLevel);
		}
	}
}
