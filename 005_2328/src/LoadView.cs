/*
 * Switches one payable title in CPAG_TITULO between type 99 and type 6 for a given company and
 * branch, after the user confirms. Load picks the UPDATE text and a label from the current type,
 * then opens a read-committed transaction and runs the update only on a Yes answer. It returns
 * false for a null title or a No answer, and true on every other path.
 */
using System;
using Oracle.DataAccess.Client;
using System.Windows.Forms;
using System.Data;

namespace _2328
{
    public class LoadView
    {

       
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        public bool Load(int Empresa,int Filial, int TipoTitulo, string Titulo, string con)
        {
            // A null title skips all work and reaches the final false.
            if (Titulo != null)
            {
                string sSQL = null;
                string Tipo = "";
                // The title is bound as :Titulo, while company and branch are written into the SQL
                // text.
                if (TipoTitulo == 99)
                {
                    sSQL = sSQL + " UPDATE CPAG_TITULO " +
                      " SET TIPO_TITULO = 6 " +
                      " WHERE TITULO = :Titulo" +
                      " AND EMPRESA = " + Empresa +
                      " AND FILIAL = " + Filial;

                    Tipo = "'Despesas'";


                }
                else if (TipoTitulo == 6)
                {
                    // The new type is read per row from F_SIST_VALOR_PARAMETRODEF with that row's
                    // EMPRESA and FILIAL, 237 and the fallback '99'.
                    sSQL = sSQL + " UPDATE CPAG_TITULO " +
                      " SET TIPO_TITULO = F_SIST_VALOR_PARAMETRODEF(EMPRESA, FILIAL, 237, '99') " +
                      " WHERE TITULO = :Titulo" +
                      " AND EMPRESA = " + Empresa +
                      " AND FILIAL = " + Filial;

                    Tipo = "'Previsto'";
                }
                else
                {
                    // Types other than 99 or 6 only show a notice, and no connection is opened.
                    MessageBox.Show("Este Título não pode ser alterado!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return true;
                }

              
                using (OracleConnection Conexao = new OracleConnection(con))
                {
                    Conexao.Open();
                    OracleCommand Comando = Conexao.CreateCommand();
                    OracleTransaction myTrans = Conexao.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                    Comando.Transaction = myTrans;
                    try
                    {
                        // Cancel returns true with nothing executed or committed.
                        DialogResult result = MessageBox.Show("Deseja alterar somente o tipo do título " + Titulo + "?", "Confirmação", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);

                        if (result == DialogResult.Yes)
                        {
                            MessageBox.Show("Tipo do título:" + Titulo + " alterado para " + Tipo, "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                            Comando.CommandText = sSQL;
                            Comando.Parameters.Add("Titulo", Titulo);
                            Comando.ExecuteNonQuery();
                            myTrans.Commit();
                            return true;
                        }
                        else if (result == DialogResult.No)
                        {
                            return false;
                        }
                        return true;
                    }

                    catch (Exception LoadViewEx_)
                    {
                        // Exceptions roll back, are printed to the console and shown in full, and
                        // still yield true.
                        myTrans.Rollback();
                       
                        Console.WriteLine(LoadViewEx_.ToString());
                        MessageBox.Show("Ocorreu um erro ao tentar salvar, verifique as informações e tente novamente!" + "\n" + LoadViewEx_.ToString(), "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return true;



                    }

                    

                }
            }
            return false;
        }
    }
}
