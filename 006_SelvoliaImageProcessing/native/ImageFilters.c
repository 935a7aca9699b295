/*
 * Selvolia.ImageFilters: the native filters and conversions that Selvolia.ImageProcessing calls
 * through DllImport. Strides are in bytes; images are 8-bit grayscale unless named otherwise,
 * 24-bit pixels are B, G, R and 16-bit samples are two bytes, low byte first.
 */
#include <math.h>
#include <stddef.h>
#include <stdlib.h>
#include <string.h>

typedef unsigned char byte;

#define ROW(p, y, stride) ((p) + (ptrdiff_t)(y) * (stride))

static int clamp(int v, int lo, int hi) { return v < lo ? lo : v > hi ? hi : v; }
static byte to_byte(double v) { return (byte)clamp((int)floor(v + 0.5), 0, 255); }

/* ---- conversions ---- */

void RunRgb24ToGrayscale8Filter(byte *source, byte *dest, int width, int height, int src_stride, int dest_stride) {
	for (int y = 0; y < height; y++) {
		const byte *s = ROW(source, y, src_stride);
		byte *d = ROW(dest, y, dest_stride);
		for (int x = 0; x < width; x++, s += 3)
			d[x] = (byte)((114 * s[0] + 587 * s[1] + 299 * s[2] + 500) / 1000);
	}
}

void RunGrayscale8ToRgb24Filter(byte *source, byte *dest, int width, int height, int src_stride, int dest_stride) {
	for (int y = 0; y < height; y++) {
		const byte *s = ROW(source, y, src_stride);
		byte *d = ROW(dest, y, dest_stride);
		for (int x = 0; x < width; x++, d += 3)
			d[0] = d[1] = d[2] = s[x];
	}
}

/* The 8-bit value of a 16-bit sample is its high byte. */
void RunGrayscale16ToGrayscale8Filter(byte *source, byte *dest, int width, int height, int src_stride, int dest_stride) {
	for (int y = 0; y < height; y++) {
		const byte *s = ROW(source, y, src_stride);
		byte *d = ROW(dest, y, dest_stride);
		for (int x = 0; x < width; x++)
			d[x] = s[2 * x + 1];
	}
}

void RunGrayscale16ToRgb24Filter(byte *source, byte *dest, int width, int height, int src_stride, int dest_stride) {
	for (int y = 0; y < height; y++) {
		const byte *s = ROW(source, y, src_stride);
		byte *d = ROW(dest, y, dest_stride);
		for (int x = 0; x < width; x++, d += 3)
			d[0] = d[1] = d[2] = s[2 * x + 1];
	}
}

/* v * 257 spreads 0..255 over the whole 0..65535 range. */
void RunGrayscale8ToGrayscale16Filter(byte *source, byte *dest, int width, int height, int src_stride, int dest_stride) {
	for (int y = 0; y < height; y++) {
		const byte *s = ROW(source, y, src_stride);
		byte *d = ROW(dest, y, dest_stride);
		for (int x = 0; x < width; x++)
			d[2 * x] = d[2 * x + 1] = s[x];
	}
}

/* ---- point filters, through a 256-entry table ---- */

static void apply_table(byte *src, int width, int height, int stride, const byte *table) {
	for (int y = 0; y < height; y++) {
		byte *p = ROW(src, y, stride);
		for (int x = 0; x < width; x++)
			p[x] = table[p[x]];
	}
}

/* level -100..100 adds up to the whole 0..255 range. */
void RunBrightnessFilter(byte *src, int width, int height, int stride, int level) {
	byte table[256];
	for (int v = 0; v < 256; v++)
		table[v] = to_byte(v + level * 2.55);
	apply_table(src, width, height, stride, table);
}

/* level -100..100 scales the distance from mid-grey by ((100 + level) / 100)^2: 0 to 4 times. */
void RunContrastFilter(byte *src, int width, int height, int stride, int level) {
	byte table[256];
	double factor = (100.0 + level) / 100.0;
	factor *= factor;
	for (int v = 0; v < 256; v++)
		table[v] = to_byte((v - 127.5) * factor + 127.5);
	apply_table(src, width, height, stride, table);
}

/* A gamma above 1 lightens the mid-tones, below 1 darkens them. */
void RunGammaAdjustFilter(byte *src, int width, int height, int stride, double level) {
	byte table[256];
	for (int v = 0; v < 256; v++)
		table[v] = to_byte(255.0 * pow(v / 255.0, 1.0 / level));
	apply_table(src, width, height, stride, table);
}

void RunInvertFilter(byte *src, int width, int height, int stride) {
	byte table[256];
	for (int v = 0; v < 256; v++)
		table[v] = (byte)(255 - v);
	apply_table(src, width, height, stride, table);
}

/* ---- neighbourhood filters; pixels past the border repeat the edge ---- */

/* Copies the image into a packed buffer the caller frees; NULL when empty or out of memory. */
static byte *copy_image(const byte *src, int width, int height, int stride) {
	byte *copy = width > 0 && height > 0 ? malloc((size_t)width * height) : NULL;
	for (int y = 0; copy && y < height; y++)
		memcpy(copy + (size_t)y * width, ROW(src, y, stride), (size_t)width);
	return copy;
}

/* passes runs of a 3x3 kernel k (row by row), each result divided by div. */
static void convolve3(byte *src, int width, int height, int stride, const int *k, int div, int passes) {
	for (int pass = 0; pass < passes; pass++) {
		byte *c = copy_image(src, width, height, stride);
		if (!c)
			return;
		for (int y = 0; y < height; y++) {
			byte *p = ROW(src, y, stride);
			for (int x = 0; x < width; x++) {
				int sum = 0;
				for (int j = -1; j <= 1; j++)
					for (int i = -1; i <= 1; i++)
						sum += k[(j + 1) * 3 + i + 1] * c[clamp(y + j, 0, height - 1) * width + clamp(x + i, 0, width - 1)];
				p[x] = (byte)clamp((sum + div / 2) / div, 0, 255);
			}
		}
		free(c);
	}
}

void RunBlurFilter(byte *src, int width, int height, int stride, int passes) {
	static const int k[9] = { 1, 1, 1, 1, 1, 1, 1, 1, 1 };
	convolve3(src, width, height, stride, k, 9, passes);
}

void RunGaussianBlurFilter(byte *src, int width, int height, int stride, int passes) {
	static const int k[9] = { 1, 2, 1, 2, 4, 2, 1, 2, 1 };
	convolve3(src, width, height, stride, k, 16, passes);
}

/* v + level * (v - mean of the four side neighbours); level 4 is the classic 5 / -1 kernel. */
void RunSharpenFilter(byte *src, int width, int height, int stride, int level) {
	int k[9] = { 0, -level, 0, -level, 4 * (1 + level), -level, 0, -level, 0 };
	convolve3(src, width, height, stride, k, 4, 1);
}

/* v + level * (v - mean of the eight neighbours); level 8 is the classic 9 / -1 kernel. */
void RunMeanRemovalFilter(byte *src, int width, int height, int stride, int level) {
	int k[9] = { -level, -level, -level, -level, 8 * (1 + level), -level, -level, -level, -level };
	convolve3(src, width, height, stride, k, 8, 1);
}

/* v + depth * (v - mean of the (2 radius + 1) square around it). */
void RunUnsharpMaskFilter(byte *src, int width, int height, int stride, int radius, int depth) {
	byte *c = radius > 0 && depth != 0 ? copy_image(src, width, height, stride) : NULL;
	int *rows = c ? malloc(sizeof(int) * width * height) : NULL;
	if (rows) {
		int n = (2 * radius + 1) * (2 * radius + 1);
		for (int y = 0; y < height; y++)
			for (int x = 0; x < width; x++) {
				int sum = 0;
				for (int i = -radius; i <= radius; i++)
					sum += c[y * width + clamp(x + i, 0, width - 1)];
				rows[y * width + x] = sum;
			}
		for (int y = 0; y < height; y++) {
			byte *p = ROW(src, y, stride);
			for (int x = 0; x < width; x++) {
				int sum = 0;
				for (int j = -radius; j <= radius; j++)
					sum += rows[clamp(y + j, 0, height - 1) * width + x];
				p[x] = to_byte(p[x] + depth * (p[x] - (double)sum / n));
			}
		}
	}
	free(rows);
	free(c);
}

/* One first-order recursive pass each way over count values step apart. */
static void iir_line(double *v, int count, int step, double a) {
	for (int i = 1; i < count; i++)
		v[i * step] += a * (v[(i - 1) * step] - v[i * step]);
	for (int i = count - 2; i >= 0; i--)
		v[i * step] += a * (v[(i + 1) * step] - v[i * step]);
}

/* The mask is an IIR blur of the given radius; differences below threshold are left alone. */
void RunUnsharpMaskIIRFilter(byte *src, int width, int height, int stride, double radius, double amount, int threshold) {
	double *b = radius > 0 && amount > 0 && width > 0 && height > 0 ? malloc(sizeof(double) * width * height) : NULL;
	if (!b)
		return;
	double a = exp(-1.0 / radius);
	for (int y = 0; y < height; y++)
		for (int x = 0; x < width; x++)
			b[y * width + x] = ROW(src, y, stride)[x];
	for (int y = 0; y < height; y++)
		iir_line(b + y * width, width, 1, a);
	for (int x = 0; x < width; x++)
		iir_line(b + x, height, width, a);
	for (int y = 0; y < height; y++) {
		byte *p = ROW(src, y, stride);
		for (int x = 0; x < width; x++) {
			double diff = p[x] - b[y * width + x];
			if (fabs(diff) >= threshold && diff != 0)
				p[x] = to_byte(p[x] + amount * diff);
		}
	}
	free(b);
}

/* Median of the (2 radius + 1) square, counting only values above blackLevel and below
   whiteLevel, so black and white specks are passed over; a pixel with none such stays. */
void RunDespeckleFilter(byte *src, int width, int height, int stride, int radius, int blackLevel, int whiteLevel) {
	byte *c = radius > 0 ? copy_image(src, width, height, stride) : NULL;
	if (!c)
		return;
	for (int y = 0; y < height; y++) {
		int hist[256] = { 0 }, count = 0;
		int y0 = y - radius < 0 ? 0 : y - radius, y1 = y + radius >= height ? height - 1 : y + radius;
		/* The window slides right: column x + radius comes in, column x - radius - 1 goes out. */
		for (int x = -radius - 1; x < width; x++) {
			for (int side = 0; side < 2; side++) {
				int col = side ? x + radius : x - radius - 1;
				if (col < 0 || col >= width)
					continue;
				for (int j = y0; j <= y1; j++) {
					int v = c[j * width + col];
					if (v > blackLevel && v < whiteLevel) {
						hist[v] += side ? 1 : -1;
						count += side ? 1 : -1;
					}
				}
			}
			if (x < 0 || count == 0)
				continue;
			int v = 0;
			for (int seen = hist[0]; seen * 2 < count; seen += hist[++v])
				;
			ROW(src, y, stride)[x] = (byte)v;
		}
	}
	free(c);
}

/* ---- ruler ---- */

/* Sets the pixel at distance along the edge and across (into the image) from it. */
static void ruler_pixel(byte *src, int width, int height, int stride, int location, int along, int across, byte colour) {
	const int margin = 2;
	int x, y;
	switch (location) {
	case 0: x = margin + along; y = margin + across; break;
	case 1: x = margin + across; y = margin + along; break;
	case 2: x = width - 1 - margin - across; y = margin + along; break;
	case 3: x = margin + along; y = height - 1 - margin - across; break;
	default: return;
	}
	if (x >= 0 && x < width && y >= 0 && y < height)
		ROW(src, y, stride)[x] = colour;
}

/* A ruler of length millimetres along the edge at location (0 top, 1 left, 2 right, 3 bottom):
   length / pixelSize * enlargementFactor pixels long, with a tick every millimetre where they
   stand apart, longer ones every 5 and 10 mm. White on a dark image, black on a light one. */
void RunPlaceRulerFilter(byte *src, int width, int height, int stride, int length, double pixelSize, double enlargementFactor, int location) {
	if (!(pixelSize > 0) || width <= 0 || height <= 0)
		return;
	double perMm = enlargementFactor / pixelSize;
	double total = 0;
	for (int y = 0; y < height; y++)
		for (int x = 0; x < width; x++)
			total += ROW(src, y, stride)[x];
	byte colour = total / ((double)width * height) < 128 ? 255 : 0;
	int limit = width > height ? width : height;
	double extent = length * perMm;
	int pixels = extent < limit ? (int)floor(extent + 0.5) : limit;
	for (int a = 0; a <= pixels; a++)
		ruler_pixel(src, width, height, stride, location, a, 0, colour);
	for (int mm = 0; mm <= length && mm * perMm <= limit; mm++) {
		int tick = mm % 10 == 0 ? 10 : mm % 5 == 0 ? 7 : 4;
		if (tick == 4 && perMm < 3)
			continue;
		if (tick == 7 && perMm * 5 < 3)
			continue;
		for (int c = 1; c <= tick; c++)
			ruler_pixel(src, width, height, stride, location, (int)floor(mm * perMm + 0.5), c, colour);
	}
}
