/*
 * Checks SHotel's own connection and its room adapter against the database. The connection comes
 * from the hotel session file, read by session name, and a session that file does not hold gives
 * an empty connection string. A failing query returns an empty string rather than throwing. The
 * room test clears room 9901, saves it, reads it back and deletes it through the same adapter.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using Xunit;

namespace SHotel.Tests
{
    /// <summary>
    /// SHotel's own connection (its session file c:\solrotec\hotel\sessaodba.xml, laid beside the
    /// tests) and its room adapter, against the database test.sh loads.
    /// </summary>
    public class SHotelTests
    {
        [Fact]
        public void ConnectionComesFromTheHotelSessionFile()
        {
            var hotel = new SHotel();
            // Built from the session file; the host and user below must match what that file
            // holds.
            string conexao = hotel.ConexaoDireta();
            Assert.Contains("HOST = 127.0.0.1", conexao);
            Assert.Equal("belvebex", hotel.DBUsuario);
            Assert.Equal("1", hotel.DBRetornaValor("select to_char(count(*)) from sist_empresa where empresa = 1"));
            // A failing query gives an empty value.
            Assert.Equal("", hotel.DBRetornaValor("select nada from tabela_que_nao_existe"));

            // An unknown session name makes the lookup find nothing, giving an empty connection
            // string.
            hotel.sessao = "NENHUMA";
            Assert.Equal("", hotel.ConexaoDireta());
        }

        [Fact]
        public void RoomIsSavedAndRemoved()
        {
            var hotel = new SHotel();
            OracleDataAdapter adapter = hotel.HOTL_APTO();
            // This adapter names its parameter with the leading colon, unlike the SEngenharia and
            // SFinanceiro ones.
            adapter.SelectCommand.Parameters[":codigo"].Value = 9901;
            var tabela = new DataTable();
            adapter.Fill(tabela);
            // Marks rows left by a failed run as deleted so the same Update removes them before
            // the insert, keeping the code free.
            foreach (DataRow antigo in tabela.Rows)
                antigo.Delete();
            DataRow novo = tabela.NewRow();
            novo["codigo"] = 9901;
            novo["descricao"] = "Suite";
            novo["valor"] = 150.5m;
            novo["capacidade"] = 2;
            tabela.Rows.Add(novo);
            adapter.Update(tabela);

            tabela = new DataTable();
            // The parameter still holds 9901, so the refill reads the saved room back.
            adapter.Fill(tabela);
            Assert.Equal(150.5m, tabela.Rows[0]["valor"]);
            tabela.Rows[0].Delete();
            adapter.Update(tabela);
            tabela = new DataTable();
            adapter.Fill(tabela);
            Assert.Empty(tabela.Rows);
        }
    }
}
