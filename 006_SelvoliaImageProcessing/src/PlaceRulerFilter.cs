/*
 * Places a ruler on an image through one native call that receives the image geometry, length,
 * pixel size, enlargement factor and location; the defaults are a length of 10, pixel size 0.01,
 * factor 1.0 and the right edge.
 */
using System;
using System.Runtime.InteropServices;

namespace Selvolia.ImageProcessing {
	public class PlaceRulerFilter : ImageFilter {
		[DllImport("Selvolia.ImageFilters.dll")]
		private static extern void RunPlaceRulerFilter(IntPtr src, int width, int height, int stride, int length, double pixelSize, double enlargementFactor, int location);
		private int m_Length = 10;
		private double m_PixelSize = 0.01;
		private double m_EnlargementFactor = 1.0;
		private RulerLocation m_Location = RulerLocation.Right;

		public PlaceRulerFilter() {
        }

		public override void Apply(GrayscaleImage source) {
			// The location travels as its enum value, 0 for Top through 3 for Bottom, so
			// reordering RulerLocation changes what the native side receives.
			RunPlaceRulerFilter(source.Data, source.Width, source.Height, source.Stride, m_Length, m_PixelSize, m_EnlargementFactor, (int)m_Location);
		}

		public int Length {
			set {
				if (value < 0 || value > 300) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 300.");
				}
				m_Length = value;
			}
			get {
				return m_Length;
			}
		}

		public double PixelSize {
			set {
				if (value < 0 || value > 100) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 100.");
				}
				m_PixelSize = value;
			}
			get {
				return m_PixelSize;
			}
		}

		public double EnlargementFactor {
			set {
				if (value < 0 || value > 100) {
					throw new ArgumentOutOfRangeException("value", value, "value must be between 0 and 100.");
				}
				m_EnlargementFactor = value;
			}
			get {
				return m_EnlargementFactor;
			}
		}

		public RulerLocation Location {
			set {
				// No check here: any int cast to RulerLocation is stored and passed on as is.
				m_Location = value;
			}
			get {
				return m_Location;
			}
		}
	}

	public enum RulerLocation {
		Top,
		Left,
		Right,
		Bottom
	}
}
