using C1.Win.C1FlexGrid;
namespace Belvebex
{
   public class FlexSchedule : C1.Win.C1FlexGrid.C1FlexGrid
    {
       /// <summary>
       /// Merges the cell with neighbours showing the same text, first across the row, then down
       /// the column. The clip argument is not used.
       /// </summary>
       public override C1.Win.C1FlexGrid.CellRange GetMergedRange(int row, int col, bool clip)
       {
           C1.Win.C1FlexGrid.CellRange r = this.GetCellRange(row, col);

           //Testa a célula á direita como celula de origem
           int Cols = this.Cols.Count;
           int Cols_Fixas = this.Cols.Fixed;

           // The bound is Cols-1 because i+1 is read. The scan stops at the first different text,
           // so c2 ends on the last equal column.
           for (int i = r.c1; i < Cols-1; i++)
           {
               if (this.GetDataDisplay(r.r1, i) != this.GetDataDisplay(r.r1, i + 1))
               {
                   break;
               }
               r.c2 = i+1;


           }

           //Testa a célula à esquerda como celula de origem
           for (int i = r.c1; i > Cols_Fixas; i--)
           {

               if (this.GetDataDisplay(r.r1, i) != this.GetDataDisplay(r.r1, i-1))
               {
                   break;
               }
               r.c1 = i-1;

           }


           //Testa a célula acima como celula de origem
           int  Rows = this.Rows.Count;
           int Rows_Fixas = this.Rows.Fixed;

           // This compares every column from r.c1 to r.c2, so vertical merging needs the whole
           // row run to match.
           for (int i = r.r1; i < Rows-1; i++)
           {

               if (!RowsMatch(i, i + 1, r.c1, r.c2))
               {
                   break;
                   
               }
               r.r2 = i+1;

           }

           //Testa a célula abaixo como celula de origem
           for (int i = r.r1; i > Rows_Fixas; i--)
           {
               if (!RowsMatch(i, i - 1, r.c1, r.c2))
               {
                   break;
               }
               r.r1 = i-1;
               
           }





           return r;
       }

       private bool RowsMatch(int ra, int rb, int c1, int c2)
       {
           for (int c = c1; c <= c2; c++)
           {
               if (this.GetDataDisplay(ra, c) != this.GetDataDisplay(rb, c))
               {
                   return false;
               }
           }
           return true;
       }





    }
    




}
