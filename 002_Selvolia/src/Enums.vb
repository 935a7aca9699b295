''' <summary>
''' Output color depths, valued in bits per pixel, and output image formats.
''' </summary>
Public Enum ImageColorDepth
    Rgb24bpp = 24
    Grayscale16bpp = 16
    Grayscale8bpp = 8
End Enum
Public Enum ImageFormat
    Bmp
    Jpeg
    Dicom
End Enum
