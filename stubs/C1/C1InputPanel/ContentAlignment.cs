// Stand-in for C1.Win.C1InputPanel.ContentAlignment: where an item's content lies (the values of
// System.Drawing.ContentAlignment).
namespace C1.Win.C1InputPanel
{
    public enum ContentAlignment
    {
        TopLeft = 1, TopCenter = 2, TopRight = 4,
        MiddleLeft = 16, MiddleCenter = 32, MiddleRight = 64,
        BottomLeft = 256, BottomCenter = 512, BottomRight = 1024,
        Near = TopLeft,
        Center = TopCenter
    }
}
