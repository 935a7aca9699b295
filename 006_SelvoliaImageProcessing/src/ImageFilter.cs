/*
 * Defines the shared filter contract and static converters that move pixels between locked
 * BitmapData, GrayscaleImage buffers and packed byte arrays with two bytes per pixel, all through
 * native routines. The converters let a caller fill a GrayscaleImage, run one or more filters'
 * Apply on it, and write the pixels back with ToBitmapData. Each subclass keeps its settings in
 * range-checked properties and forwards them, with the image pointer and geometry, to its own
 * native entry point; filters share no state beyond the buffer they are given.
 */
using System;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;

namespace Selvolia.ImageProcessing {
	public abstract class ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunRgb24ToGrayscale8Filter(IntPtr source, IntPtr dest, int width, int height, int src_stride, int dest_stride);
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunGrayscale8ToRgb24Filter(IntPtr source, IntPtr dest, int width, int height, int src_stride, int dest_stride);
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunGrayscale16ToGrayscale8Filter(IntPtr source, IntPtr dest, int width, int height, int src_stride, int dest_stride);
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunGrayscale16ToRgb24Filter(IntPtr source, IntPtr dest, int width, int height, int src_stride, int dest_stride);
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunGrayscale8ToGrayscale16Filter(IntPtr source, IntPtr dest, int width, int height, int src_stride, int dest_stride);

		/// <summary>
		/// Subclasses pass the struct's pointer, width, height and stride straight to native code,
		/// with no checks made on this side.
		/// </summary>
		public abstract void Apply(GrayscaleImage source);

		public ImageFilter() {
		}

		/// <summary>
		/// The result wraps dest's own buffer rather than new memory, so dest must stay locked
		/// while the returned image is filtered. Width and height come from dest, while each bitmap
		/// keeps its own stride, e.g. a source stride of 300 and a dest stride of 100 for a
		/// 100-pixel-wide image.
		/// </summary>
		public static GrayscaleImage ToGrayscaleImage(BitmapData source, BitmapData dest) {
			GrayscaleImage result = new GrayscaleImage(dest.Width, dest.Height, dest.Stride, dest.Scan0);
			RunRgb24ToGrayscale8Filter(source.Scan0, result.Data, dest.Width, dest.Height, source.Stride, dest.Stride);
			return result;
		}
		/// <summary>
		/// The 16-bit source holds packed rows, 2 * Width bytes long, as ToBitmapData below reads them.
		/// </summary>
		public static GrayscaleImage ToGrayscaleImage(byte[] source, BitmapData dest) {
			GrayscaleImage result = new GrayscaleImage(dest.Width, dest.Height, dest.Stride, dest.Scan0);
			unsafe {
				// fixed pins the array only for this call, so the native routine must not hold the
				// pointer afterwards; source needs at least 2 * Width * Height bytes, e.g. 10000
				// for 100 x 50.
				fixed (byte* p = source) {
					RunGrayscale16ToGrayscale8Filter((IntPtr)p, result.Data, dest.Width, dest.Height, 2 * dest.Width, dest.Stride);
				}
			}
			return result;
		}
		/// <summary>
		/// Writes into dest using dest's width and height but source's stride, so source must cover
		/// at least dest's size and dest.Scan0 must be writable.
		/// </summary>
		public static void ToBitmapData(GrayscaleImage source, BitmapData dest) {
			RunGrayscale8ToRgb24Filter(source.Data, dest.Scan0, dest.Width, dest.Height, source.Stride, dest.Stride);
		}
		/// <summary>
		/// Like the array overload of ToGrayscaleImage, the array is read as packed rows of 2 *
		/// dest.Width bytes and is pinned only for the call.
		/// </summary>
		public static void ToBitmapData(byte[] source, BitmapData dest) {
			unsafe {
				fixed (byte* p = source) {
					RunGrayscale16ToRgb24Filter((IntPtr)p, dest.Scan0, dest.Width, dest.Height, 2 * dest.Width, dest.Stride);
				}
			}
		}
		/// <summary>
		/// The output is packed with no padding: a 100 x 50 image gives 2 * 50 * 100 = 10000 bytes.
		/// The source's rows are read Stride bytes apart.
		/// </summary>
		public static byte[] ToGrayscale16Image(GrayscaleImage source) {
			// A zero width or height gives an empty array, and fixed then yields a null pointer.
			byte[] result = new byte[2 * source.Height * source.Width];
			unsafe {
				fixed (byte* p = result) {
					// E.g. width 100 with stride 104: each 104-byte input row becomes a 200-byte
					// output row.
					RunGrayscale8ToGrayscale16Filter(source.Data, (IntPtr)p, source.Width, source.Height, source.Stride, 2 * source.Width);
				}
			}
			return result;
		}
	}

	/// <summary>
	/// All three fields start at 0 and change only through the range-checked properties; Apply
	/// reads them through those properties on every call.
	/// </summary>
	public class DespeckleFilter : ImageFilter {
		private int m_Radius;
		private int m_BlackLevel;
		private int m_WhiteLevel;

		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunDespeckleFilter(IntPtr src, int width, int height, int stride, int radius, int blackLevel, int whiteLevel);

		public DespeckleFilter() {
        }

		public override void Apply(GrayscaleImage source) {
			RunDespeckleFilter(source.Data, source.Width, source.Height, source.Stride, Radius, BlackLevel, WhiteLevel);
		}
		
		public int Radius {
			set {
				if (value < 0 || value > 20) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 20.");
				}
				m_Radius = value;
			}
			get {
				return m_Radius;
			}
		}
		public int BlackLevel {
			set {
				if (value < 0 || value > 255) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 255.");
				}
				m_BlackLevel = value;
			}
			get {
				return m_BlackLevel;
			}
		}
		public int WhiteLevel {
			set {
				if (value < 0 || value > 255) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 255.");
				}
				m_WhiteLevel = value;
			}
			get {
				return m_WhiteLevel;
			}
		}
	}

	/// <summary>
	/// Follows the same pattern as GaussianBlurFilter but calls a different native entry point;
	/// Level, default 10, is the pass count.
	/// </summary>
	public class BlurFilter : ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunBlurFilter(IntPtr src, int width, int height, int stride, int passes);
		private int mLevel = 10;

		public BlurFilter() {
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
			RunBlurFilter(source.Data, source.Width, source.Height, source.Stride, mLevel);
		}

	}

	/// <summary>
	/// Radius and Amount go to native code as doubles and Threshold as an int; all three start at 0
	/// until set.
	/// </summary>
	public class UnsharpMaskIIRFilter : ImageFilter {
		private double m_Radius;
		private double m_Amount;
		private int m_Threshold;

		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunUnsharpMaskIIRFilter(IntPtr src, int width, int height, int stride, double radius, double amount, int threshold);

		public UnsharpMaskIIRFilter() {
        }

		public override void Apply(GrayscaleImage source) {
			RunUnsharpMaskIIRFilter(source.Data, source.Width, source.Height, source.Stride, Radius, Amount, Threshold);
		}

		public double Radius {
			set {
				// The float literals widen to double, so the bounds are exactly 0 and 20, both
				// inclusive.
				if (value < 0f || value > 20f) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 20.");
				}
				m_Radius = value;
			}
			get {
				return m_Radius;
			}
		}
		public double Amount {
			set {
				if (value < 0f || value > 10f) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 10.");
				}
				m_Amount = value;
			}
			get {
				return m_Amount;
			}
		}
		public int Threshold {
			set {
				if (value < 0 || value > 255) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 255.");
				}
				m_Threshold = value;
			}
			get {
				return m_Threshold;
			}
		}
	}

	public class SharpenFilter : ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunSharpenFilter(IntPtr src, int width, int height, int stride, int level);
		private int mLevel = 5;

		public SharpenFilter() {
        }

		public int Level {
			set {
				if (value < 1 || value > 4) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 1 and 4.");
				}
				mLevel = value;
			}
			get {
				return mLevel;
			}
		}

		public override void Apply(GrayscaleImage source) {
			RunSharpenFilter(source.Data, source.Width, source.Height, source.Stride, mLevel);
		}
	}

	/// <summary>
	/// Unlike UnsharpMaskIIRFilter it takes an integer radius and depth, both starting at 1; Depth
	/// may be 0 while Radius may not.
	/// </summary>
	public class UnsharpMaskFilter : ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunUnsharpMaskFilter(IntPtr src, int width, int height, int stride, int radius, int depth);
		private int mRadius = 1;
		private int mDepth = 1;

		public UnsharpMaskFilter() {
        }

		public int Radius {
			set {
				if (value < 1 || value > 8) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 1 and 8.");
				}
				mRadius = value;
			}
			get {
				return mRadius;
			}
		}

		public int Depth {
			set {
				if (value < 0 || value > 4) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 4.");
				}
				mDepth = value;
			}
			get {
				return mDepth;
			}
		}

		public override void Apply(GrayscaleImage source) {
			RunUnsharpMaskFilter(source.Data, source.Width, source.Height, source.Stride, mRadius, mDepth);
		}
	}
}
