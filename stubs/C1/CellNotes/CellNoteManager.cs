// Stand-in for CellNoteManager, a class of ComponentOne's "CellNotes" sample (no package serves
// it): watches a flex grid, marks each cell whose UserData holds a CellNote with a red corner, and
// shows the note while the mouse is over that cell.
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;

public class CellNoteManager
{
    private readonly C1FlexGrid grid;
    private readonly ToolTip dica = new ToolTip();

    public CellNoteManager(C1FlexGrid flex)
    {
        grid = flex;
        flex.CellPainting += MarcaNota;
        flex.CellMouseEnter += MostraNota;
        flex.CellMouseLeave += (s, e) => dica.Hide(grid);
        flex.Invalidate();
    }

    private CellNote Nota(int linha, int coluna) =>
        linha < 0 || coluna < 0 ? null : grid.GetCellRange(linha + grid.Rows.Fixed, coluna, linha + grid.Rows.Fixed, coluna).UserData as CellNote;

    private void MarcaNota(object sender, DataGridViewCellPaintingEventArgs e)
    {
        if (Nota(e.RowIndex, e.ColumnIndex) == null)
            return;
        e.Paint(e.ClipBounds, DataGridViewPaintParts.All);
        var canto = new[] { new Point(e.CellBounds.Right - 7, e.CellBounds.Top), new Point(e.CellBounds.Right - 1, e.CellBounds.Top), new Point(e.CellBounds.Right - 1, e.CellBounds.Top + 6) };
        e.Graphics.FillPolygon(Brushes.Red, canto);
        e.Handled = true;
    }

    private void MostraNota(object sender, DataGridViewCellEventArgs e)
    {
        var nota = Nota(e.RowIndex, e.ColumnIndex);
        if (nota == null)
            return;
        var area = grid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, false);
        dica.Show(nota.Text, grid, area.Right, area.Top);
    }
}
