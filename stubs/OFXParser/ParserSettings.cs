// Stand-in for the OFX parser's settings (OFXParser.ParserSettings): its callers only pass a new one.
namespace OFXParser
{
    public class ParserSettings
    {
    }
}
