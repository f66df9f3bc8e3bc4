/*
 * Fills fg with received titles whose payment (baixa) date falls in the chosen range, in two
 * variants: one with commission columns and one limited to titles issued in a chosen month. Each
 * click handler clears fg, sets its column layout and builds an optional filter clause from the
 * representative, manager, title and order inputs. It then runs two queries, each on its own
 * connection from Classe: a detail query that adds one line per payment and a totals query with
 * the same filter that adds a TOTAIS line. Each command is passed to AdicionaParametrosFiltro
 * before running, and the clause text refers to :repres, :gerente, :titulo and :pedido.
 */
using System;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace Belvebex
{
	public partial class FormMultiCalculo : Form
	{

		/// <summary>
		/// Loads the commission view: one line per payment with the old and new customer
		/// commissions, the commission title and a status image, then the totals line. Both queries
		/// only read.
		/// </summary>
		private void btTitulosRecebidos_Click( object sender, EventArgs e )
		{
			// Index 0 is kept for the headers set below; removing from the end down to 1 keeps the
			// indexes still to be removed from shifting.
			int linhas = fg.Rows.Count - 1;
			for ( int ft = linhas; ft > 0; --ft )
			{
				fg.RemoveItem( ft );
			}
			// Column 0 stays empty because each added line starts with a tab, and columns 1 to 19
			// receive the fields in query order.
			fg.Cols.Count = 20;

			// Only this view sets pode_gerar_titulo; the competence view leaves it as it was.
			pode_gerar_titulo = "T";
			fg[0, 1] = "Título";     fg[0, 2] = "Emissão";     fg[0, 3] = "Data Baixa";     fg[0, 4] = "Valor Titulo";     fg[0, 5] = "Valor Recebido";     fg[0, 6] = "Saldo Titulo";      fg[0, 7] = "Cliente";     fg[0, 8] = "Representante";      fg[0, 9] = "Pedido";     fg[0, 10] = "Nota Fiscal";     fg[0, 11] = "Comissão Antigos";     fg[0, 12] = "Comissão Novos";     fg[0, 13] = "Titulo Comissão";     fg[0, 15] = "Gerar Titulo";     fg[0, 17] = "Data Cad. Cliente";     fg[0, 19] = "Comissão Cad. Repres.";
			// Columns 14, 16 and 18 are hidden: 14 stays empty, 16 gets the O/G flag and 18 the
			// representative code, going by the order of the line built below.
			fg.Cols[14].Visible = false;
			fg.Cols[16].Visible = false;
			fg.Cols[18].Visible = false;
 			fg.Cols[1].Width = 80;            fg.Cols[2].Width = 80;            fg.Cols[3].Width = 90;            fg.Cols[4].Width = 90;            fg.Cols[5].Width = 90;            fg.Cols[6].Width = 90;            fg.Cols[7].Width = 220;            fg.Cols[8].Width = 220;            fg.Cols[9].Width = 80;            fg.Cols[10].Width = 80;            fg.Cols[11].Width = 100;            fg.Cols[12].Width = 100;            fg.Cols[13].Width = 90;            fg.Cols[15].Width = 90;            fg.Cols[17].Width = 100;            fg.Cols[19].Width = 122;
			fg.Cols[1].AllowEditing = false;            fg.Cols[2].AllowEditing = false;            fg.Cols[3].AllowEditing = false;            fg.Cols[4].AllowEditing = false;            fg.Cols[5].AllowEditing = false;            fg.Cols[6].AllowEditing = false;            fg.Cols[7].AllowEditing = false;            fg.Cols[8].AllowEditing = false;            fg.Cols[9].AllowEditing = false;            fg.Cols[10].AllowEditing = false;            fg.Cols[11].AllowEditing = false;            fg.Cols[12].AllowEditing = false;            fg.Cols[13].AllowEditing = false;            fg.Cols[15].AllowEditing = false;            fg.Cols[17].AllowEditing = false;            fg.Cols[19].AllowEditing = false;
			fg.Cols[15].ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter;


			// Each clause is added only when its input is filled, so empty inputs widen the result
			// rather than matching nothing.
			var str_filtrorepres = "";
			if ( cbRepres.SelectedValue != null && cbRepres.SelectedValue.ToString().Length > 0 )
			{
				str_filtrorepres += " and a.repres = :repres";
			}
			if ( cbGerente.SelectedValue != null && cbGerente.SelectedValue.ToString().Length > 0 )
			{
				str_filtrorepres += " and e.codigo in (select codigo from coml_cliente where vendedor_externo = :gerente) ";
			}
			if ( tbTitulo.Text.Length > 0 )
			{ str_filtrorepres += " and a.titulo = :titulo"; }
			if ( tbPedido.Text.Length > 0 )
			{ str_filtrorepres += " and a.pedido = :pedido"; }

			string txt = "select a.titulo, to_char(c.emissao,'dd/MM/yyyy') emissao, to_char(a.data_baixa,'dd/MM/yyyy') data_baixa,";
			txt += "c.valor, a.valor_pago, c.saldo, ";
			txt += " e.nome||' - '||a.cliente cliente,d.nome||' - '||a.repres representante, c.pedido, c.nota_fiscal, ";
			// A customer registered before the first day of pdDataBase's month counts as old and
			// earns perc_antigo on the amount paid. For example, valor_pago 1000 with perc_antigo
			// 5 gives 50.00, and comissao_14 is then 0.
			txt += " CASE WHEN (TRUNC (e.data_cadastro) < TRUNC (to_date('" + pdDataBase.Value.ToString( "dd/MM/yyyy" ) + "'), 'MONTH'))  ";
			txt += " THEN    round(a.valor_pago * (:perc_antigo / 100), 2)  ";
			txt += " ELSE 0  END  AS comissao_7,  ";
			// Customers registered on or after that first day fall here. If the customer's own
			// representative (e.repres) equals the payment's, perc_novos applies, otherwise
			// perc_antigo. If data_cadastro is null, neither WHEN matches and both columns are 0.
			txt += " CASE WHEN (TRUNC (e.data_cadastro) >= TRUNC (to_date('" + pdDataBase.Value.ToString( "dd/MM/yyyy" ) + "'), 'MONTH'))  "; 
			txt += " THEN decode(e.repres, a.repres, round(a.valor_pago * (:perc_novos / 100), 2), round(a.valor_pago * (:perc_antigo / 100), 2))  ";
			// ok is 'O' when no commission title exists yet and 'G' when one does. It selects the
			// image in column 15.
			txt += " ELSE 0   END  AS comissao_14,a.titulo_comissao, decode(a.titulo_comissao, null, 'O', 'G') ok,";
			txt += "to_char(e.data_cadastro,'dd/MM/yyyy') data_cadastro, ";
			// comissao_repres uses the representative's comissao_liquidacao and falls back to
			// comissao when that is null. The result is sorted by data_baixa, titulo and emissao,
			// by their positions in the select list.
			txt += " a.repres, round(a.valor_pago * (nvl(d.comissao_liquidacao, d.comissao) / 100),2) comissao_repres"+
			       " from crec_titulo_pagto a, crec_titulo c, v_coml_repres d, "+
			       "     v_coml_cliente e "+
			       "where trunc(a.data_baixa) between '" + pdBaixaIni.Value.ToString( "dd/MM/yyyy" ) + "' and '" + pdBaixaFin.Value.ToString( "dd/MM/yyyy" ) + "' "+
			       "  and a.empresa = " + _empresa + " and a.filial  = " + _filial + 
			       " and c.empresa = a.empresa "+ 
			       " and c.filial = a.filial "+ 
			       " and c.titulo = a.titulo "+
			       " and d.codigo = a.repres "+
			       " and e.codigo = a.cliente "+
			       " " + str_filtrorepres + " "+
			       "order by 3,1,2 ";

			var cn = Classe.ConexaoBanco();
			System.Data.OracleClient.OracleCommand cm = Classe.ConexaoComando( txt );
			cm.Connection = cn;
            cm.CommandType = CommandType.Text;
			AdicionaParametrosFiltro( cm );
			// These two placeholders occur only in the detail query, so only this command gets
			// them.
			cm.Parameters.AddWithValue( "perc_antigo", ValorPercentual( tbPercAntigo.Text ) );
			cm.Parameters.AddWithValue( "perc_novos", ValorPercentual( tbPercNovos.Text ) );

			try
			{
				cn.Open();
				var dr = Classe.DBReader();
				dr = cm.ExecuteReader();


				// The three amounts are parsed and formatted with the current culture; for
				// example, 1234.5 shows as 1,234.50 under en-US.
				while ( dr.Read() )
				{
					double t;
					t = System.Convert.ToDouble( dr["valor"].ToString() );
					var vl_titulo = t.ToString( "###,###,##0.00" );

					t = System.Convert.ToDouble( dr["valor_pago"].ToString() );
					var vl_recebido = t.ToString( "###,###,##0.00" );

					t = System.Convert.ToDouble( dr["saldo"].ToString() );
					var saldo = t.ToString( "###,###,##0.00" );
					var linha = "";

					// titulo_comissao lands in column 13 and the "\t\t\t" leaves 14 and 15 empty
					// for the image. Then ok goes to 16, data_cadastro to 17, repres to 18 and
					// comissao_repres to 19.
					linha = "\t" + dr["titulo"] + "\t" + dr["emissao"] + "\t" + dr["data_baixa"] + "\t" + vl_titulo + "\t" + vl_recebido + "\t" + saldo + "\t" + dr["cliente"] + "\t" + dr["representante"] + "\t" + dr["pedido"] + "\t" + dr["nota_fiscal"] + "\t"+ dr["comissao_7"] +"\t"+ dr["comissao_14"] +"\t" +dr["titulo_comissao"]+"\t\t\t"+dr["ok"]+"\t"+dr["data_cadastro"]+"\t"+dr["repres"]+"\t"+dr["comissao_repres"];
					fg.AddItem( linha );

					// fg.Rows.Count - 1 is the line just added.
					if ( dr["ok"].ToString() == "O" )
					{
						fg.SetCellImage( fg.Rows.Count - 1, 15, global::My.Resources.Resources.exclui );
					}
					else
					{
						fg.SetCellImage( fg.Rows.Count - 1, 15, global::My.Resources.Resources.gem_okay );
					}

					fg.Cols[15].Selected = false;
				}


			}
			catch ( Exception ex )
			{
				// The message shows the whole exception, and the handler then goes on to the
				// totals query.
				System.Windows.Forms.MessageBox.Show( "Erro: " + ex );
				cm.Dispose();
				cn.Dispose();
				cn.Close();
			}

			// This runs on both paths, including after the catch block has already released the
			// objects.
			cm.Dispose();
			cn.Dispose();
			cn.Close();


			txt = "select sum(c.valor) valor, sum(a.valor_pago) valor_pago, sum(c.saldo) saldo "+
			       "from crec_titulo_pagto a, crec_titulo c, v_coml_repres d, "+
			       "     v_coml_cliente e "+
			       "where trunc(a.data_baixa) between '" + pdBaixaIni.Value.ToString( "dd/MM/yyyy" ) + "' and '" + pdBaixaFin.Value.ToString( "dd/MM/yyyy" ) + "' "+
			       "  and a.empresa = " + _empresa + " and a.filial  = " + _filial + 
			       " and c.empresa = a.empresa "+ 
			       " and c.filial = a.filial "+ 
			       " and c.titulo = a.titulo "+
			       " and d.codigo = a.repres "+
			       " and e.codigo = a.cliente "+
			       " " + str_filtrorepres + " ";

			cn = Classe.ConexaoBanco();
			cm = Classe.ConexaoComando( txt );
			cm.Connection = cn;
            cm.CommandType = CommandType.Text;
			// Only the filter placeholders occur in this text, so the percentage parameters are
			// not added.
			AdicionaParametrosFiltro( cm );
			try
			{
				cn.Open();
				var dr = Classe.DBReader();
				dr = cm.ExecuteReader();


				while ( dr.Read() )
				{
					double t;
					t = System.Convert.ToDouble( dr["valor"].ToString() );
					var vl_titulo = t.ToString( "###,###,##0.00" );

					t = System.Convert.ToDouble( dr["valor_pago"].ToString() );
					var vl_recebido = t.ToString( "###,###,##0.00" );

					t = System.Convert.ToDouble( dr["saldo"].ToString() );
					var saldo = t.ToString( "###,###,##0.00" );
					var linha = "";

					// TOTAIS goes in column 1 and the sums go in columns 4 to 6, under the
					// matching headers.
					linha = "\tTOTAIS\t\t\t" + vl_titulo + "\t" + vl_recebido + "\t" + saldo + "\t\t\t\t";
					fg.AddItem( linha );
				}


			}
			catch ( Exception ex )
			{
				System.Windows.Forms.MessageBox.Show( "Erro: " + ex );
				cm.Dispose();
				cn.Dispose();
				cn.Close();
			}

			cm.Dispose();
			cn.Dispose();
			cn.Close();


		}

		/// <summary>
		/// Competence view: same payment range and filters, but only titles whose emissao month
		/// equals pdRelComissao's month, shown in ten plain columns with no commission data or
		/// images.
		/// </summary>
		private void btTitulosRecebidosCompetencia_Click( object sender, EventArgs e )
		{
			int linhas = fg.Rows.Count - 1;
			for ( int ft = linhas; ft > 0; --ft )
			{
				fg.RemoveItem( ft );
			}
			// Setting 11 columns drops the commission columns that the other view may have left.
			fg.Cols.Count = 11;
			fg[0, 1] = "Título";     fg[0, 2] = "Emissão";     fg[0, 3] = "Data Baixa";     fg[0, 4] = "Valor Titulo";     fg[0, 5] = "Valor Recebido";     fg[0, 6] = "Saldo Titulo";      fg[0, 7] = "Cliente";     fg[0, 8] = "Representante";      fg[0, 9] = "Pedido";     fg[0, 10] = "Nota Fiscal"; 

			fg.Cols[1].Width = 80;            fg.Cols[2].Width = 80;            fg.Cols[3].Width = 90;            fg.Cols[4].Width = 90;            fg.Cols[5].Width = 90;            fg.Cols[6].Width = 90;            fg.Cols[7].Width = 220;            fg.Cols[8].Width = 220;            fg.Cols[9].Width = 80;            fg.Cols[10].Width = 80;
			fg.Cols[1].AllowEditing = false;            fg.Cols[2].AllowEditing = false;            fg.Cols[3].AllowEditing = false;            fg.Cols[4].AllowEditing = false;            fg.Cols[5].AllowEditing = false;            fg.Cols[6].AllowEditing = false;            fg.Cols[7].AllowEditing = false;            fg.Cols[8].AllowEditing = false;            fg.Cols[9].AllowEditing = false;            fg.Cols[10].AllowEditing = false;

			var str_filtrorepres = "";
			if ( cbRepres.SelectedValue != null && cbRepres.SelectedValue.ToString().Length > 0 )
			{
				str_filtrorepres += " and a.repres = :repres";
			}
			if ( cbGerente.SelectedValue != null && cbGerente.SelectedValue.ToString().Length > 0 )
			{
				str_filtrorepres += " and e.codigo in (select codigo from coml_cliente where vendedor_externo = :gerente) ";
			}
			if ( tbTitulo.Text.Length > 0 )
			{ str_filtrorepres += " and a.titulo = :titulo"; }
			if ( tbPedido.Text.Length > 0 )
			{ str_filtrorepres += " and a.pedido = :pedido"; }

			string txt = "select a.titulo, to_char(c.emissao,'dd/MM/yyyy') emissao, to_char(a.data_baixa,'dd/MM/yyyy') data_baixa,";
			txt += "c.valor, a.valor_pago, c.saldo, ";
			txt += " e.nome||' - '||a.cliente cliente,d.nome||' - '||a.repres representante, c.pedido, c.nota_fiscal ";
			// '01/' plus the chosen MM/yyyy makes the first day of that month, and both sides are
			// compared as MM/yyyy text; for example, month 03 gives '03/' plus the year on each
			// side.
			txt += 
			"from crec_titulo_pagto a, crec_titulo c, v_coml_repres d, "+
			"     v_coml_cliente e "+
			"where trunc(a.data_baixa) between '" + pdBaixaIni.Value.ToString( "dd/MM/yyyy" ) + "' and '" + pdBaixaFin.Value.ToString( "dd/MM/yyyy" ) + "' "+
			"  and to_char(c.emissao,'MM/yyyy') = to_char(to_date('01/" + pdRelComissao.Value.ToString( "MM/yyyy" ) + "'),'MM/yyyy') "+
			"  and a.empresa = " + _empresa + " and a.filial  = " + _filial +
			" and c.empresa = a.empresa "+ 
			" and c.filial = a.filial "+ 
			" and c.titulo = a.titulo "+
			" and d.codigo = a.repres "+
			" and e.codigo = a.cliente "+
			" " + str_filtrorepres + " "+
			"order by 3,1,2 ";

			var cn = Classe.ConexaoBanco();
			System.Data.OracleClient.OracleCommand cm = Classe.ConexaoComando( txt );
			cm.Connection = cn;
            cm.CommandType = CommandType.Text;
			AdicionaParametrosFiltro( cm );

			try
			{
				cn.Open();
				var dr = Classe.DBReader();
				dr = cm.ExecuteReader();


				while ( dr.Read() )
				{
					double t;
					t = System.Convert.ToDouble( dr["valor"].ToString() );
					var vl_titulo = t.ToString( "###,###,##0.00" );

					t = System.Convert.ToDouble( dr["valor_pago"].ToString() );
					var vl_recebido = t.ToString( "###,###,##0.00" );

					t = System.Convert.ToDouble( dr["saldo"].ToString() );
					var saldo = t.ToString( "###,###,##0.00" );
					var linha = "";

					// Ten fields go into columns 1 to 10, after the empty column 0.
					linha = "\t" + dr["titulo"] + "\t" + dr["emissao"] + "\t" + dr["data_baixa"] + "\t" + vl_titulo + "\t" + vl_recebido + "\t" + saldo + "\t" + dr["cliente"] + "\t" + dr["representante"] + "\t" + dr["pedido"] + "\t" + dr["nota_fiscal"] ;
					fg.AddItem( linha );
				}


			}
			catch ( Exception ex )
			{
				System.Windows.Forms.MessageBox.Show( "Erro: " + ex );
				cm.Dispose();
				cn.Dispose();
				cn.Close();
			}

			cm.Dispose();
			cn.Dispose();
			cn.Close();


			// The filter includes the emissao month, so these totals match the lines listed above.
			txt = "select sum(c.valor) valor, sum(a.valor_pago) valor_pago, sum(c.saldo) saldo "+
			"from crec_titulo_pagto a, crec_titulo c, v_coml_repres d, "+
			"     v_coml_cliente e "+
			"where trunc(a.data_baixa) between '" + pdBaixaIni.Value.ToString( "dd/MM/yyyy" ) + "' and '" + pdBaixaFin.Value.ToString( "dd/MM/yyyy" ) + "' "+
			"  and to_char(c.emissao,'MM/yyyy') = to_char(to_date('01/" + pdRelComissao.Value.ToString( "MM/yyyy" ) + "'),'MM/yyyy') "+
			"  and a.empresa = " + _empresa + " and a.filial  = " + _filial +
			" and c.empresa = a.empresa "+ 
			" and c.filial = a.filial "+ 
			" and c.titulo = a.titulo "+
			" and d.codigo = a.repres "+
			" and e.codigo = a.cliente "+
			" " + str_filtrorepres + " ";

			cn = Classe.ConexaoBanco();
			cm = Classe.ConexaoComando( txt );
			cm.Connection = cn;
            cm.CommandType = CommandType.Text;
			AdicionaParametrosFiltro( cm );
			try
			{
				cn.Open();
				var dr = Classe.DBReader();
				dr = cm.ExecuteReader();


				while ( dr.Read() )
				{
					double t;
					t = System.Convert.ToDouble( dr["valor"].ToString() );
					var vl_titulo = t.ToString( "###,###,##0.00" );

					t = System.Convert.ToDouble( dr["valor_pago"].ToString() );
					var vl_recebido = t.ToString( "###,###,##0.00" );

					t = System.Convert.ToDouble( dr["saldo"].ToString() );
					var saldo = t.ToString( "###,###,##0.00" );
					var linha = "";

					linha = "\tTOTAIS\t\t\t" + vl_titulo + "\t" + vl_recebido + "\t" + saldo + "\t\t\t\t";
					fg.AddItem( linha );
				}


			}
			catch ( Exception )
			{
				// No message is shown here, so a failed totals query, including the empty-result
				// case, leaves fg without the TOTAIS line.
				cm.Dispose();
				cn.Dispose();
				cn.Close();
			}

			cm.Dispose();
			cn.Dispose();
			cn.Close();


		}

	}
}
