/*
 * Describes an image buffer by size, row stride and raw pointer; copies share that buffer, which
 * must stay valid while they are used.
 */
using System;

namespace Selvolia.ImageProcessing {
	public struct GrayscaleImage {
		public int Width;
		public int Height;
		public int Stride;
		public IntPtr Data;

		public GrayscaleImage(int Width, int Height, int Stride, IntPtr Data) {
			this.Width = Width;
			this.Height = Height;
			this.Stride = Stride;
			this.Data = Data;
		}
	}
}
