/*
 * Exercises the grayscale image filters on small generated images. Run lays the pixels out with
 * three padding bytes after each row, applies a filter in place through a pinned pointer, checks
 * that the padding is unchanged, and packs the pixels back without padding. The tests compare
 * these results with expected levels. They also check conversions between 24-bit RGB, 8-bit and
 * 16-bit grayscale, and how each filter moves, clamps or keeps levels.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using Selvolia.ImageProcessing;
using Xunit;

namespace Selvolia.CSharpTests {
	public class ImageProcessingTests {
		/// <summary>
		/// Marker written into every padding byte; a filter that writes past the row width changes
		/// it and fails the check in Run.
		/// </summary>
		const int Pad = 77;

		/// <summary>
		/// Applies the filter to a w x h grayscale image (rows padded past the width) and returns the
		/// pixels packed; the padding must come back untouched.
		/// </summary>
		static byte[] Run(ImageFilter filter, int w, int h, Func<int, int, int> pixel) {
			int stride = w + 3;
			var data = new byte[stride * h];
			// With w = 3 (stride 6), indices 0–2 are row 0, indices 3–5 are padding, and index 7
			// is the pixel x = 1, y = 1.
			for (int i = 0; i < data.Length; i++) data[i] = i % stride < w ? (byte)pixel(i % stride, i / stride) : (byte)Pad;
			unsafe {
				// The array is pinned so the pointer stays valid while Apply works on it.
				fixed (byte* p = data) filter.Apply(new GrayscaleImage(w, h, stride, (IntPtr)p));
			}
			var result = new byte[w * h];
			for (int i = 0; i < data.Length; i++) {
				// For w = 3 and stride 6, data index 7 goes to result[1 * 3 + 1] = result[4].
				if (i % stride < w) result[i / stride * w + i % stride] = data[i];
				else Assert.Equal(Pad, data[i]);
			}
			return result;
		}

		/// <summary>
		/// A uniform 3 x 3 image; index 4 of the result is the centre pixel, away from every
		/// border.
		/// </summary>
		static byte[] Flat(ImageFilter filter, int value) => Run(filter, 3, 3, (x, y) => value);

		/// <summary>
		/// The expected packed image for a pixel function, with no filter applied.
		/// </summary>
		static byte[] Pack(int w, int h, Func<int, int, int> pixel) {
			var result = new byte[w * h];
			for (int i = 0; i < result.Length; i++) result[i] = (byte)pixel(i % w, i / w);
			return result;
		}

		static byte[] Bytes(BitmapData d, int count) {
			var b = new byte[count];
			Marshal.Copy(d.Scan0, b, 0, count);
			return b;
		}

		[Fact]
		public void ConvertsBetweenRgbAnd8And16BitGrayscale() {
			// An odd width, so the 8-bit and 24-bit rows are padded.
			const int w = 5, h = 2, n = w * h;
			var colours = new[] { Color.Black, Color.White, Color.Red, Color.Lime, Color.Blue, Color.FromArgb(10, 20, 30), Color.Gray, Color.FromArgb(200, 100, 50), Color.Yellow, Color.FromArgb(1, 2, 3) };
			using (var rgb = new Bitmap(w, h, PixelFormat.Format24bppRgb))
			using (var gray = new Bitmap(w, h, PixelFormat.Format8bppIndexed))
			using (var back = new Bitmap(w, h, PixelFormat.Format24bppRgb)) {
				for (int i = 0; i < n; i++) rgb.SetPixel(i % w, i / w, colours[i]);
				var rect = new Rectangle(0, 0, w, h);
				var src = rgb.LockBits(rect, ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb);
				var g = gray.LockBits(rect, ImageLockMode.ReadWrite, PixelFormat.Format8bppIndexed);
				var dst = back.LockBits(rect, ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb);
				try {
					GrayscaleImage image = ImageFilter.ToGrayscaleImage(src, g);
					byte[] rows = Bytes(g, g.Stride * h);
					var levels = new byte[n];
					for (int i = 0; i < n; i++) {
						// Reads past the bitmap's own row padding; for example, i = 7 is row 1,
						// column 2.
						levels[i] = rows[i / w * g.Stride + i % w];
						var c = colours[i];
						// The level must be the BT.601 luma rounded to a whole number; for
						// example, red (255, 0, 0) gives 76.245, so 76.
						Assert.Equal(Math.Round(0.299 * c.R + 0.587 * c.G + 0.114 * c.B), levels[i], 0);
					}

					ImageFilter.ToBitmapData(image, dst);
					byte[] rgbBack = Bytes(dst, dst.Stride * h);
					for (int i = 0; i < n; i++)
						for (int k = 0; k < 3; k++) Assert.Equal(levels[i], rgbBack[i / w * dst.Stride + i % w * 3 + k]);

					// 16 bits: two bytes a sample, low byte first, rows packed.
					byte[] wide = ImageFilter.ToGrayscale16Image(image);
					Assert.Equal(2 * n, wide.Length);
					// A 16-bit sample is the level times 257, so both bytes equal the level: 76
					// gives 19532 (0x4C4C), and 255 gives 65535.
					for (int i = 0; i < n; i++) Assert.Equal(levels[i] * 257, wide[2 * i] | wide[2 * i + 1] << 8);

					// Clears the 8-bit buffer first, so that matching rows prove the conversion
					// from 16 bits wrote them.
					Marshal.Copy(new byte[g.Stride * h], 0, g.Scan0, g.Stride * h);
					ImageFilter.ToGrayscaleImage(wide, g);
					Assert.Equal(rows, Bytes(g, g.Stride * h));

					for (int i = 0; i < n; i++) wide[2 * i] = 0; // the 8-bit level is the high byte
					// Clears the RGB buffer so the comparison shows this conversion wrote every
					// pixel.
					Marshal.Copy(new byte[dst.Stride * h], 0, dst.Scan0, dst.Stride * h);
					ImageFilter.ToBitmapData(wide, dst);
					Assert.Equal(rgbBack, Bytes(dst, dst.Stride * h));
				} finally {
					// Unlocks all three bitmaps even when an assertion fails, before the using
					// blocks dispose them.
					rgb.UnlockBits(src);
					gray.UnlockBits(g);
					back.UnlockBits(dst);
				}
			}
		}

		[Fact]
		public void PointFiltersMoveLevelsTheWayTheirNamesSay() {
			Assert.True(Flat(new BrightnessFilter { Level = 20 }, 100)[4] > 100);
			Assert.True(Flat(new BrightnessFilter { Level = -20 }, 100)[4] < 100);
			// Levels of ±100 clamp to the ends of the byte range: 200 becomes 255 or 0.
			Assert.Equal(255, Flat(new BrightnessFilter { Level = 100 }, 200)[0]);
			Assert.Equal(0, Flat(new BrightnessFilter { Level = -100 }, 200)[0]);

			// Two pixels, 100 and 160: raising contrast pushes them apart, and lowering it pulls
			// them together.
			byte[] more = Run(new ContrastFilter { Level = 50 }, 2, 1, (x, y) => x == 0 ? 100 : 160);
			Assert.True(more[0] < 100 && more[1] > 160);
			byte[] less = Run(new ContrastFilter { Level = -50 }, 2, 1, (x, y) => x == 0 ? 100 : 160);
			Assert.True(less[0] > 100 && less[1] < 160);

			Assert.True(Flat(new GammaAdjustFilter { Level = 2 }, 64)[4] > 64);
			Assert.True(Flat(new GammaAdjustFilter { Level = 0.5 }, 64)[4] < 64);
			// Even a strong darkening gamma keeps white at 255.
			Assert.Equal(255, Flat(new GammaAdjustFilter { Level = 0.1 }, 255)[4]);

			// Values reach at most 37 * 6 + 5 * 2 = 232, so they fit in a byte.
			Func<int, int, int> ramp = (x, y) => 37 * x + 5 * y;
			byte[] once = Run(new InvertFilter(), 7, 3, ramp);
			// Pixel x = 2, y = 1 is 79 before inversion, so it must become 176.
			Assert.Equal(255 - ramp(2, 1), once[7 + 2]);
			unsafe {
				fixed (byte* p = once) {
					// Inverts the packed result again, with stride equal to width, which must give
					// back the original ramp.
					new InvertFilter().Apply(new GrayscaleImage(7, 3, 7, (IntPtr)p));
				}
			}
			Assert.Equal(Pack(7, 3, ramp), once);
		}

		[Fact]
		public void BlursSmoothAnEdge() {
			// The edge lies between x = 2 (0) and x = 3 (255).
			Func<int, int, int> edge = (x, y) => x < 3 ? 0 : 255;
			foreach (ImageFilter blur in new ImageFilter[] { new BlurFilter { Level = 1 }, new GaussianBlurFilter { Level = 1 } }) {
				byte[] r = Run(blur, 6, 4, edge);
				// Row 1: at level 1, x = 0 and x = 5 are far enough from the edge to stay
				// unchanged, while x = 2 and x = 3 move toward each other but stay on their own
				// side of 128.
				Assert.Equal(0, r[6 + 0]);
				Assert.InRange(r[6 + 2], 1, 127);
				Assert.InRange(r[6 + 3], 128, 254);
				Assert.Equal(255, r[6 + 5]);
			}
			byte[] soft = Run(new BlurFilter { Level = 10 }, 6, 4, edge);
			// At level 10 the blur reaches even the first column.
			Assert.InRange(soft[6], 1, 254);
			// Level 0 must leave the image exactly as it was.
			Assert.Equal(Pack(6, 4, edge), Run(new BlurFilter { Level = 0 }, 6, 4, edge));
		}

		[Fact]
		public void SharpeningFiltersSteepenAnEdge() {
			var filters = new ImageFilter[] {
				new SharpenFilter { Level = 2 }, new MeanRemovalFilter { Level = 2 },
				new UnsharpMaskFilter { Radius = 2, Depth = 2 }, new UnsharpMaskIIRFilter { Radius = 2, Amount = 2, Threshold = 0 } };
			foreach (ImageFilter filter in filters) {
				byte[] r = Run(filter, 8, 3, (x, y) => x < 4 ? 100 : 150);
				// Row 1 at x = 3 and x = 4, on either side of the step from 100 to 150: sharpening
				// must overshoot on both sides.
				Assert.True(r[8 + 3] < 100 && r[8 + 4] > 150, filter.GetType().Name);
			}
			// Differences under the threshold are left alone.
			byte[] kept = Run(new UnsharpMaskIIRFilter { Radius = 2, Amount = 2, Threshold = 100 }, 8, 3, (x, y) => x < 4 ? 100 : 150);
			Assert.Equal(100, kept[8 + 3]);
		}

		[Fact]
		public void DespeckleRemovesSpecksOutsideTheLevels() {
			var filter = new DespeckleFilter { Radius = 1, BlackLevel = 0, WhiteLevel = 255 };
			// A 5 x 5 ramp of 90 + x, with a white speck at (2, 2) and a black one at (0, 4).
			byte[] r = Run(filter, 5, 5, (x, y) => x == 2 && y == 2 ? 255 : x == 0 && y == 4 ? 0 : 90 + x);
			// The centre speck takes 92, the level of its column.
			Assert.Equal(92, r[12]);
			// The corner speck at (0, 4) becomes 91, not its column's 90.
			Assert.Equal(91, r[20]);
			// An ordinary pixel, x = 3, y = 0, keeps its 93.
			Assert.Equal(93, r[3]);
		}

		[Fact]
		public void PlacesTheRulerAlongTheChosenEdge() {
			const int size = 60;
			foreach (RulerLocation where in Enum.GetValues(typeof(RulerLocation))) {
				// 10 mm at 0.5 mm a pixel, enlarged 1.5 times: 30 pixels.
				var filter = new PlaceRulerFilter { Length = 10, PixelSize = 0.5, EnlargementFactor = 1.5, Location = where };
				byte[] r = Run(filter, size, size, (x, y) => 0);
				// The ruler's extent along its edge, and how far it reaches in from that edge.
				int minAlong = size, maxAlong = -1, maxAcross = -1;
				for (int i = 0; i < r.Length; i++) {
					if (r[i] == 0) continue;
					// The ruler is drawn in white on the black image, and nothing else is changed.
					Assert.Equal(255, r[i]);
					int x = i % size, y = i / size;
					bool horizontal = where == RulerLocation.Top || where == RulerLocation.Bottom;
					int along = horizontal ? x : y;
					// Distance from the chosen edge; for example, with Right, x = 58 gives 1.
					int across = where == RulerLocation.Top ? y : where == RulerLocation.Left ? x : where == RulerLocation.Right ? size - 1 - x : size - 1 - y;
					minAlong = Math.Min(minAlong, along);
					maxAlong = Math.Max(maxAlong, along);
					maxAcross = Math.Max(maxAcross, across);
				}
				// 10 mm / 0.5 mm a pixel * 1.5 = 30 pixels from the first ruler pixel to the last.
				Assert.Equal(30, maxAlong - minAlong);
				// The ruler must reach at least 5 pixels in from the edge and no more than a
				// quarter of the image (15).
				Assert.InRange(maxAcross, 5, size / 4);
			}
			byte[] light = Run(new PlaceRulerFilter { PixelSize = 0.5 }, 8, 8, (x, y) => 200);
			// On a light image with default settings, the ruler puts black pixels in the image.
			Assert.Contains((byte)0, light);
		}

		[Fact]
		public void OutOfRangeSettingsThrowAndKeepTheOldValue() {
			var brightness = new BrightnessFilter { Level = 30 };
			Assert.Throws<ArgumentOutOfRangeException>(() => brightness.Level = 101);
			// A rejected value must leave the earlier setting in place.
			Assert.Equal(30, brightness.Level);
			// A gamma of 0 and an unsharp radius of 0 are out of range as well.
			Assert.Throws<ArgumentOutOfRangeException>(() => new GammaAdjustFilter().Level = 0);
			Assert.Throws<ArgumentOutOfRangeException>(() => new UnsharpMaskFilter().Radius = 0);
		}
	}
}
