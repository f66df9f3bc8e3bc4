// Stand-in for C1.Win.C1BarCode.CodeTypeEnum (the symbologies the project draws).
namespace C1.Win.C1BarCode
{
    public enum CodeTypeEnum { None, Code128, Code39, Ean13, PDF417, QRCode, IATA2of5 }
}
