/*
 * Inverts an image by passing its buffer and geometry to a native routine; the filter has no
 * settings of its own.
 */
using System;

using System.Runtime.InteropServices;

namespace Selvolia.ImageProcessing {
	public class InvertFilter : ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunInvertFilter(IntPtr src, int width, int height, int stride);

		public InvertFilter() {
        }

		public override void Apply(GrayscaleImage source) {
			RunInvertFilter(source.Data, source.Width, source.Height, source.Stride);
		}
	}
}
