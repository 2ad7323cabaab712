// Stand-in for MaxIm DL's camera ("MaxIm.CCDCamera"), which the program makes with CreateObject
// when Def_Use_MaxImDl is set: the members the program calls. Linked, the camera is idle and its
// Document is its last exposure, a star field it draws (each exposure another), which SaveFile
// writes as a BMP file (format 8); unlinked it has no picture.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;

namespace MaxIm
{
    [ProgId("MaxIm.CCDCamera"), ComVisible(true)]
    public class CCDCamera
    {
        int exposures;

        public bool LinkEnabled { get; set; }

        // 2 = idle; 0 = no camera linked.
        public short CameraStatus { get { return (short)(LinkEnabled ? 2 : 0); } }

        public Document Document
        {
            get
            {
                if (!LinkEnabled) throw new InvalidOperationException("The camera is not linked.");
                return new Document(++exposures);
            }
        }
    }

    [ComVisible(true)]
    public class Document
    {
        const int BmpFormat = 8;
        readonly int exposure;

        internal Document(int exposure) { this.exposure = exposure; }

        public void SaveFile(string FilePath, int FileFormat, bool AutoStretch)
        {
            if (FileFormat != BmpFormat) throw new ArgumentException("Only BMP (8) is written.");
            var random = new Random(exposure);
            using (var picture = new Bitmap(320, 240))
            using (var g = Graphics.FromImage(picture))
            {
                g.Clear(Color.Black);
                for (int i = 0; i < 150; i++)
                {
                    int size = random.Next(1, 4), level = random.Next(90, 256);
                    using (var star = new SolidBrush(Color.FromArgb(level, level, level)))
                        g.FillEllipse(star, random.Next(320), random.Next(240), size, size);
                }
                using (var font = new Font(FontFamily.GenericSansSerif, 8))
                    g.DrawString("Exposure " + exposure, font, Brushes.Gray, 4, 224);
                picture.Save(FilePath, ImageFormat.Bmp);
            }
        }
    }
}
