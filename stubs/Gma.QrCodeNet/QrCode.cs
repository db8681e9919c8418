// Stand-in for the Gma.QrCodeNet library: QR encoding handed on to QRCoder, drawing with System.Drawing.
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using QRCoder;

namespace Gma.QrCodeNet.Encoding
{
    public enum ErrorCorrectionLevel { L, M, Q, H }

    /// <summary>The modules of a code, without quiet zone: true is a dark module.</summary>
    public class BitMatrix
    {
        private readonly bool[,] modules;
        internal BitMatrix(bool[,] modules) { this.modules = modules; }
        public int Width => modules.GetLength(0);
        public bool this[int x, int y] => modules[x, y];
    }

    public class QrCode
    {
        public BitMatrix Matrix { get; internal set; }
    }

    public class QrEncoder
    {
        private readonly ErrorCorrectionLevel level;
        public QrEncoder(ErrorCorrectionLevel level) { this.level = level; }

        public QrCode Encode(string content)
        {
            using (var generator = new QRCodeGenerator())
            using (var data = generator.CreateQrCode(content, (QRCodeGenerator.ECCLevel)level))
            {
                // QRCoder's matrix carries a quiet zone of 4 modules on each side; leave it out.
                const int quiet = 4;
                int size = data.ModuleMatrix.Count - 2 * quiet;
                var modules = new bool[size, size];
                for (int y = 0; y < size; y++)
                    for (int x = 0; x < size; x++)
                        modules[x, y] = data.ModuleMatrix[y + quiet][x + quiet];
                return new QrCode { Matrix = new BitMatrix(modules) };
            }
        }
    }
}

namespace Gma.QrCodeNet.Encoding.Windows.Render
{
    public enum QuietZoneModules { Zero = 0, Two = 2, Four = 4 }

    /// <summary>A code drawn at a fixed size in pixels, quiet zone included.</summary>
    public class FixedCodeSize
    {
        public FixedCodeSize(int qrCodeWidth, QuietZoneModules quietZone) { QrCodeWidth = qrCodeWidth; QuietZone = quietZone; }
        public int QrCodeWidth { get; }
        public QuietZoneModules QuietZone { get; }
    }

    public class GraphicsRenderer
    {
        private readonly FixedCodeSize size;
        private readonly Brush dark, light;

        public GraphicsRenderer(FixedCodeSize size, Brush darkBrush, Brush lightBrush) { this.size = size; dark = darkBrush; light = lightBrush; }

        public void WriteToStream(BitMatrix matrix, ImageFormat format, Stream stream)
        {
            int width = size.QrCodeWidth, modules = matrix.Width + 2 * (int)size.QuietZone;
            float cell = (float)width / modules, offset = (int)size.QuietZone * cell;
            using (var bitmap = new Bitmap(width, width))
            using (var g = Graphics.FromImage(bitmap))
            {
                g.FillRectangle(light, 0, 0, width, width);
                for (int y = 0; y < matrix.Width; y++)
                    for (int x = 0; x < matrix.Width; x++)
                        if (matrix[x, y]) g.FillRectangle(dark, offset + x * cell, offset + y * cell, cell, cell);
                bitmap.Save(stream, format);
            }
        }
    }
}
