/*
 * Handlers for the main form's shortcut tiles, each either launching an external program or
 * showing a shared form instance. The static handlers need no form state, while the instance ones
 * use this.Classe for database and path helpers and the settings held on BelvebexConecta.Default.
 * The chat tile counts the user's entries in the chat contact table before opening the chat list.
 * The database tool tile passes the form's connection string to an external executable only when
 * the SQL permission flag allows it.
 */
using System;
using System.Data;
using System.Diagnostics;
using System.Windows.Forms;
using System.Data.OracleClient;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;

namespace Belvebex
{
    public partial class Belvebex : Form
    {
        static void s7_5_TileItem2Click(object sender, TileItemEventArgs e)
        {
            Process.Start("calc.exe");
        }

        static void s7_7_TileItem2Click(object sender, TileItemEventArgs e)
        {
            FormAgendaTelefone.Default.Show();
        }

        static void s7_9_TileItem2Click(object sender, TileItemEventArgs e)
        {
            FormAnotacoes.Default.Show();
        }

        static void s7_11_TileItem2Click(object sender, TileItemEventArgs e)
        {
            FormBuscaProgramas.Default.Show();
        }

        static void s7_13_TileItem2Click(object sender, TileItemEventArgs e)
        {
            Form1585.Default.Show();
        }

        private void s7_16_TileItem2Click(object sender, TileItemEventArgs e)
        {
            // The query text is stored on the shared BelvebexConecta.Default.strSQL and read back
            // for ConexaoComando, so this assignment replaces whatever query was kept there
            // before.
            BelvebexConecta.Default.strSQL = "select count(*) possui_cadastro from sist_chat_contatos  where contato = :contato";
            bool cadastro = false;
            OracleConnection sqlCon = this.Classe.ConexaoBanco();
            //Codigo de connection 
            OracleCommand cmd = this.Classe.ConexaoComando(BelvebexConecta.Default.strSQL);
            cmd.Connection = sqlCon;
            cmd.CommandType = CommandType.Text;
            // A null contact email is sent as DBNull, so the count comes back 0 and the chat stays
            // closed.
            cmd.Parameters.AddWithValue("contato", (object)BelvebexConecta.Default.EmailContato ?? DBNull.Value);
            try
            {
                sqlCon.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    // The count query returns a single row: 0 means there is no contact entry, and
                    // any value of 1 or more, for example 2, counts as registered.
                    if (dr.GetDecimal(0) < 1)
                    {
                        cadastro = false;
                    }else{
                        cadastro = true;
                    }
                }
            }
            //Exception
            catch (Exception)
            {
                cmd.Dispose();
                sqlCon.Close();
                sqlCon.Dispose();
            }
            //Garante que a conexão sera fechada no fim do codigo
            finally
            {
                cmd.Dispose();
                sqlCon.Close();
                sqlCon.Dispose();
            }
            cmd.Dispose();
            sqlCon.Close();
            sqlCon.Dispose();

            // If opening the connection or running the query throws, cadastro keeps its initial
            // false and the message below is shown.
            if (cadastro)
            {
                FormChatLista.Default.Show();
            }else
            {
                MessageBox.Show("Para ter acesso ao chat você precisa atualizar seu cadastro. Utilize o botão direito do mouse na tela inicial do Belvebex.com");
            }
            
            
        }

        private void s7_17_TileItem2Click(object sender, TileItemEventArgs e)
        {
            // ToUpper makes both "s" and "S" grant access.
            if (BelvebexConecta.Default.PermiteUsarSQL.ToUpper() == "S")
            {
                // The full connection string is passed to vaw.exe as its command-line argument.
                string para = this.StringConexao;
                Process.Start("vaw.exe", para);
            }
            else
            {
                MessageBox.Show("Desculpe, este programa é utilizado apenas para atualização do banco de dados e do sistema.");
            }    
        }

        private void Form1w_TileItem2Click(object sender, TileItemEventArgs e)
        {
            try
            {
                // PathBelvebex must end with a separator for this path to resolve. Any failure to
                // open the manual is ignored without a message.
                System.Diagnostics.Process.Start("file:///" + this.Classe.PathBelvebex() + "Manual/Index.html");
            }
            catch (Exception)
            {
            }
        }
    }
}
