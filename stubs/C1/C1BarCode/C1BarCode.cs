// Stand-in for C1.Win.C1BarCode.C1BarCode: draws its Text as the barcode of CodeType through
// ZXing.Net, and hands the picture out in the format asked for.
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;
using ZXing;

namespace C1.Win.C1BarCode
{
    public class C1BarCode : Control
    {
        public CodeTypeEnum CodeType { get; set; } = CodeTypeEnum.Code128;

        public Image GetImage(ImageFormat format)
        {
            var escritor = new BarcodeWriter
            {
                Format = CodeType == CodeTypeEnum.PDF417 ? BarcodeFormat.PDF_417
                    : CodeType == CodeTypeEnum.Code39 ? BarcodeFormat.CODE_39
                    : CodeType == CodeTypeEnum.Ean13 ? BarcodeFormat.EAN_13
                    : CodeType == CodeTypeEnum.QRCode ? BarcodeFormat.QR_CODE : BarcodeFormat.CODE_128,
                Options = { Width = Width, Height = Height, Margin = 0 }
            };
            using (var desenho = escritor.Write(Text))
            {
                var memoria = new MemoryStream();
                desenho.Save(memoria, format);
                memoria.Position = 0;
                return Image.FromStream(memoria);
            }
        }
    }
}
