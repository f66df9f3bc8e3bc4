// Stand-in for CellNote, a class of ComponentOne's "CellNotes" sample (no package serves it): a
// note kept in a flex grid cell's UserData, shown by a CellNoteManager.
public class CellNote
{
    public CellNote(string text)
    {
        Text = text;
    }

    public string Text { get; }
}
