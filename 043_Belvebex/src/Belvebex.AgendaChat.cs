/*
 * Runs the main form's day agenda, chat windows, toolbar buttons and shutdown, all against the
 * Oracle database reached through Classe and the shared settings on BelvebexConecta.Default.
 * LeAgenda reads the user's appointments for DataAgenda into 25 fixed half-hour rows from 08:00 to
 * 20:00 in DGCompromisso. When the user leaves a row, GravaCompromisso saves it through a stored
 * procedure, or ExcluiCompromisso deletes it. When focus leaves the grid, LeAgenda rebuilds it
 * from the database. ChamaFormChat keeps one FormChat per contact in the 100-slot FormNovo array.
 * On close the form marks the user as disconnected, kills helper processes it started, and either
 * shows the login form again or exits.
 */
namespace Belvebex
{
	using System;
	using System.ComponentModel;
	using System.Data;
	using System.Diagnostics;
	using System.Linq;
	using System.Windows.Forms;
	using ClasseBelvebex;
	using DevExpress.XtraEditors;
	using global::C1.Win.C1Input;
	using global::C1.Win.C1List;
	using global::Belvebex;
	using Microsoft.VisualBasic;
	using System.Runtime.CompilerServices;
	using global::ClasseBelvebex;
	using System.Data.OracleClient;

	public partial class Belvebex : System.Windows.Forms.Form
	{
		/// <summary>
		/// Runs StrSql, binds the resulting table to pCombo with pChave as value and pDescricao as
		/// display, then formats the dropdown. The column setup below indexes columns 0 and 1, so
		/// the query must return at least two columns with the key first.
		/// </summary>
		public void PreencherC1Combo(C1Combo pCombo, string pChave, string pDescricao, string StrSql)
		{
			Classe.Sessao = BelvebexConecta.Default.Sessao;
			//Definicao do objeto de conexão
			var conexao = Classe.ConexaoBanco();
			var comando = Classe.ConexaoComando(StrSql);
			comando.Connection = conexao;
			comando.CommandType = CommandType.Text;

			try
			{
				conexao.Open();

				var adapter = Classe.DBDataAdapter(comando);

				DataTable dTable = new DataTable();

				adapter.Fill(dTable);

				pCombo.ValueMember = pChave;
				pCombo.DisplayMember = pDescricao;
				pCombo.DataSource = dTable;
			}
			catch (Exception exc)
			{
				MessageBox.Show(exc.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
			finally
			{
				// The connection and command are released here whether the fill succeeded or
				// failed; an error has already been shown to the user.
				conexao.Close();
				conexao.Dispose();
				comando.Dispose();
			}

			// This runs after the try block, so it also runs when the query failed. Column 0 (the
			// key) is hidden, leaving only the name column visible in the dropdown.
			pCombo.Splits[0].DisplayColumns[0].Width = 80;
			pCombo.Splits[0].DisplayColumns[0].Visible = false;
			pCombo.Splits[0].DisplayColumns[1].Width = 350;
			pCombo.Columns[0].Caption = "Código";
			pCombo.Columns[1].Caption = "Nome";
			pCombo.DropDownWidth = 450;
			pCombo.DropdownPosition = DropdownPositionEnum.Automatic;
			pCombo.ExtendRightColumn = true;
			pCombo.MaxDropDownItems = 15;
		}

		/// <summary>
		/// Opens the chat list only when EmailContato appears at least once in sist_chat_contatos;
		/// otherwise tells the user to update their registration.
		/// </summary>
		private void BotaoRealTalk_Click(object sender, EventArgs e)
		{
			//verifica se o usuário possui códigos no chats

			BelvebexConecta.Default.strSQL = "select count(*) possui_cadastro from sist_chat_contatos " +
																	" where contato = :contato";
			// Stays false when the query fails, because the catch below only cleans up, so any
			// database error leads to the registration message.
			bool possuiCadastro = false;
			//Definicao do objeto de conexão
			var conexao = Classe.ConexaoBanco();
			var comando = Classe.ConexaoComando(BelvebexConecta.Default.strSQL);
			comando.Connection = conexao;
			comando.CommandType = CommandType.Text;
			// A null email is sent as DBNull; "contato = NULL" matches no row, so the count comes
			// back 0.
			comando.Parameters.Add("contato", OracleType.VarChar).Value = (object)BelvebexConecta.Default.EmailContato ?? DBNull.Value;

			OracleDataReader dr;
			try
			{
				conexao.Open();
				dr = Classe.DBReader();

				dr = comando.ExecuteReader();
				// count(*) always yields exactly one row, so this loop runs once; a count of 0
				// means no registration.
				while (dr.Read())
				{
					if (dr.GetDecimal(0) < 1)
					{
						possuiCadastro = false;
					}
					else
					{
						possuiCadastro = true;
					}
				}
			}
			catch (Exception exc)
			{
				comando.Dispose();
				conexao.Close();
				conexao.Dispose();
			}
			finally
			{
				comando.Dispose();
				conexao.Close();
				conexao.Dispose();
			}

			comando.Dispose();
			conexao.Close();
			conexao.Dispose();
			if (possuiCadastro)
			{
				FormChatLista.Default.Show();
			}
			else
			{
				MessageBox.Show("Para ter acesso ao chat você precisa atualizar seu cadastro. Utilize o botão direito do mouse na tela inicial do Belvebex.com");
			}
		}

		/// <summary>
		/// Makes a left click open the clicked control's own context menu, which WinForms otherwise
		/// shows only on right click. The sender must have a ContextMenuStrip assigned.
		/// </summary>
		private void MouseDownEsquerdo(System.Object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if (e.Button == MouseButtons.Left)
			{
				Control C = ((Control)sender);
				// e.Location is relative to the control, so it is converted to screen coordinates
				// for Show.
				C.ContextMenuStrip.Show(C.PointToScreen(e.Location));
			}
		}
		/// <summary>
		/// Pressing Escape in the program box opens the about form modally.
		/// </summary>
		private void TxtPrograma_KeyDown(System.Object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Escape)
			{
				FormSobre.Default.ShowDialog();
			}
		}

		/// <summary>
		/// Finds or creates the FormChat for ChatContatoDestinatario in FormNovo, fills its fields
		/// and shows it. Mostramsg "S" also shows ChatMensagem as a received message; "N" focuses
		/// the typing box instead.
		/// </summary>
		public void ChamaFormChat(string ChatContatoDestinatario, string ChatNomePessoaDestinatario, string ChatNomePessoaRemetente, string DataHoraChat, string ChatContatoRemetente, string ChatMensagem, string Mostramsg)
		{
			//Procura por existencia de form com esse contato

			short formExiste = 0;
			// Searches for an open window named after this contact. Empty slots throw on .Name,
			// and the empty catch skips them. If no slot matches, the last pass leaves formExiste
			// at 99.
			for (int I = 0; I <= 99; I++)
			{
				formExiste = (short)I;
				try
				{

					if (FormNovo[I].Name == "FormChat" + ChatContatoDestinatario)
					{
						formExiste = (short)(I - 1);
						break;
					}
				}
				catch (Exception exc)
				{
				}
			}

			// 99 here means the search found nothing, so a free slot is needed.
			if (formExiste == 99)
			{
				//se não existir, cria um novo form
				for (int I = 0; I <= 99; I++)
				{
					formExiste = (short)I;
					// A slot counts as free when it is null or its form has an empty Name. It gets
					// a new FormChat and again stores I - 1. If every slot is taken, formExiste
					// ends at 99 and becomes 100 below.
					if (FormNovo[I] == null)
					{
						//cria o formulario
						FormNovo[I] = new FormChat();
						formExiste = (short)(I - 1);
						break;
					}

					else if (FormNovo[I].Name.Length == 0)
					{
						//cria o formulario
						FormNovo[I] = new FormChat();
						formExiste = (short)(I - 1);
						break;
					}
				}
			}
			// Turns the stored index back into the real slot: -1 becomes 0 for slot 0, and 99
			// becomes 100 when no slot was found.
			formExiste++;
			if (formExiste < 100)
			{
				// 100 fails the check above and falls through to the overflow message.
				FormNovo[formExiste].PessoaContato = ChatContatoDestinatario;
				FormNovo[formExiste].PessoaNome = ChatNomePessoaDestinatario;
				FormNovo[formExiste].DataHoraChat = DataHoraChat;
				FormNovo[formExiste].Text = "Chat com " + ChatNomePessoaDestinatario;
				// The Name is what the search loop above compares, so this is how later calls find
				// this window again.
				FormNovo[formExiste].Name = "FormChat" + ChatContatoDestinatario;
				FormNovo[formExiste].NumeroFormChat = formExiste;
				// Only "S" and "N" are acted on; any other value just shows the window.
				if (Mostramsg == "S")
				{
					FormNovo[formExiste].MostraMsgChat(ChatNomePessoaDestinatario, ChatNomePessoaRemetente, ChatMensagem, "R");
				}
				try
				{
					FormNovo[formExiste].Show();
					if (Mostramsg == "N")
					{
						FormNovo[formExiste].RTBMensagem.Focus();
						FormNovo[formExiste].WindowState = FormWindowState.Normal;
					}
				}
				catch (Exception exc)
				{
					MessageBox.Show(exc.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
				}
			}
			else
			{
				MessageBox.Show("Número máximo de pilhas de chat estourado");
			}
		}

		//==================================================================
		private void BotaoAgendaCorporativa_Click(object sender, EventArgs e)
		{
			// Opens the corporate agenda form (Form1585) without blocking.
			Form1585.Default.Show();
		}
		//===================================================================
		private void BotaoSQL_Click(object sender, EventArgs e)
		{
			// The check is case-insensitive, so "s" also allows it. Otherwise only a notice is
			// shown.
			if (BelvebexConecta.Default.PermiteUsarSQL.ToUpper() == "S")
			{
				// The current connection string is passed as the command-line argument of the
				// external program.
				string obcancodadosString = StringConexao;
				Process.Start("vaw.exe", obcancodadosString);
			}
			else
			{
				MessageBox.Show("Desculpe, este programa é utilizado apenas para atualização do banco de dados e do sistema.");
			}
		}

		//==================================================================
		public void LeAgenda()
		{
			// Rebuilds DGCompromisso for DataAgenda: reads the user's appointments for that day,
			// places each into one of 25 half-hour slots, prepends any CompromissoDASOito code to
			// the 08:00 slot, and writes a header counting the appointments.
			Classe.Sessao = BelvebexConecta.Default.Sessao;
			// The grid is cleared first, so if the query fails the grid stays empty.
			DGCompromisso.Rows.Clear();
			// The date text is built with no zero padding. The same string is put into each row's
			// data cell, which GravaCompromisso and ExcluiCompromisso later send as p_data.
			string DataAgendaTexto = DataAgenda.Day + "/" + DataAgenda.Month + "/" + DataAgenda.Year;

			// The hour is returned as a number and rows are ordered by it. The user code is bound
			// as a parameter, but the date text is joined into the SQL itself.
			BelvebexConecta.Default.strSQL = "select to_number(f_sist_tira_char(hora_compromisso)) hora, compromisso, to_char(data, 'dd/mm/yyyy') data " +
																				" from sist_agenda_fone " +
																				" where usuario = :usuario" +
																				" and trunc(data) = to_date('" + DataAgendaTexto + "','DD/MM/YYYY') order by hora";
			//Definicao do objeto de conexão
			var conexao = Classe.ConexaoBanco();
			var comando = Classe.ConexaoComando(BelvebexConecta.Default.strSQL);
			comando.Connection = conexao;
			comando.CommandType = CommandType.Text;
			comando.Parameters.Add("usuario", OracleType.VarChar).Value = (object)BelvebexConecta.Default.CodigoUsuario ?? DBNull.Value;

			// Index 0 is the 08:00 slot and index 24 is 20:00. Only compromisso[0] starts as "",
			// so unfilled slots 1–24 stay null and become empty cells.
			string[] compromisso = new string[25];
			string[] datacomp = new string[25];
			decimal compr = 0;
			compromisso[0] = "";
			OracleDataReader dr;
			try
			{
				conexao.Open();
				dr = Classe.DBReader();

				dr = comando.ExecuteReader();
				while (dr.Read())
				{
					// Each branch covers a half-hour range of HHMM values. For example, 945 falls
					// in 930–1000 and goes to compromisso[3], the 09:30 row. A later row in the
					// same range overwrites an earlier one. Values below 800 or from 2030 up match
					// no branch.
					if (dr.GetDecimal(0) >= 800 & dr.GetDecimal(0) < 830)
					{
						compromisso[0] = dr.GetString(1);
						datacomp[0] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 830 & dr.GetDecimal(0) < 900)
					{
						compromisso[1] = dr.GetString(1);
						datacomp[1] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 900 & dr.GetDecimal(0) < 930)
					{
						compromisso[2] = dr.GetString(1);
						datacomp[2] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 930 & dr.GetDecimal(0) < 1000)
					{
						compromisso[3] = dr.GetString(1);
						datacomp[3] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1000 & dr.GetDecimal(0) < 1030)
					{
						compromisso[4] = dr.GetString(1);
						datacomp[4] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1030 & dr.GetDecimal(0) < 1100)
					{
						compromisso[5] = dr.GetString(1);
						datacomp[5] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1100 & dr.GetDecimal(0) < 1130)
					{
						compromisso[6] = dr.GetString(1);
						datacomp[6] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1130 & dr.GetDecimal(0) < 1200)
					{
						compromisso[7] = dr.GetString(1);
						datacomp[7] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1200 & dr.GetDecimal(0) < 1230)
					{
						compromisso[8] = dr.GetString(1);
						datacomp[8] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1230 & dr.GetDecimal(0) < 1300)
					{
						compromisso[9] = dr.GetString(1);
						datacomp[9] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1300 & dr.GetDecimal(0) < 1330)
					{
						compromisso[10] = dr.GetString(1);
						datacomp[10] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1330 & dr.GetDecimal(0) < 1400)
					{
						compromisso[11] = dr.GetString(1);
						datacomp[11] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1400 & dr.GetDecimal(0) < 1430)
					{
						compromisso[12] = dr.GetString(1);
						datacomp[12] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1430 & dr.GetDecimal(0) < 1500)
					{
						compromisso[13] = dr.GetString(1);
						datacomp[13] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1500 & dr.GetDecimal(0) < 1530)
					{
						compromisso[14] = dr.GetString(1);
						datacomp[14] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1530 & dr.GetDecimal(0) < 1600)
					{
						compromisso[15] = dr.GetString(1);
						datacomp[15] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1600 & dr.GetDecimal(0) < 1630)
					{
						compromisso[16] = dr.GetString(1);
						datacomp[16] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1630 & dr.GetDecimal(0) < 1700)
					{
						compromisso[17] = dr.GetString(1);
						datacomp[17] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1700 & dr.GetDecimal(0) < 1730)
					{
						compromisso[18] = dr.GetString(1);
						datacomp[18] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1730 & dr.GetDecimal(0) < 1800)
					{
						compromisso[19] = dr.GetString(1);
						datacomp[19] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1800 & dr.GetDecimal(0) < 1830)
					{
						compromisso[20] = dr.GetString(1);
						datacomp[20] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1830 & dr.GetDecimal(0) < 1900)
					{
						compromisso[21] = dr.GetString(1);
						datacomp[21] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1900 & dr.GetDecimal(0) < 1930)
					{
						compromisso[22] = dr.GetString(1);
						datacomp[22] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 1930 & dr.GetDecimal(0) < 2000)
					{
						compromisso[23] = dr.GetString(1);
						datacomp[23] = dr.GetString(2);
					}
					else if (dr.GetDecimal(0) >= 2000 & dr.GetDecimal(0) < 2030)
					{
						compromisso[24] = dr.GetString(1);
						datacomp[24] = dr.GetString(2);
					}
					// Every row read is counted, including rows that matched no slot, so the
					// header count can exceed the number of filled rows.
					compr = compr + 1;
				}

			}
			catch (Exception exc)
			{
				comando.Dispose();
				conexao.Close();
				conexao.Dispose();

				// The early return skips building the rows, so the grid stays cleared after an
				// error.
				MessageBox.Show(exc.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return;
			}
			finally
			{
				comando.Dispose();
				conexao.Close();
				conexao.Dispose();
			}
			comando.Dispose();
			conexao.Close();
			conexao.Dispose();
			//Se houver algum codigo DASOito, complementa o compromisso
			try
			{
				// A code longer than 5 characters goes before the 08:00 text, separated by "** ".
				// Slot text that already starts with "**FINA" is left alone. Slot text of 2–5
				// characters makes Substring(0, 6) throw, and the empty catch then leaves the slot
				// unchanged.
				if (CompromissoDASOito.Length > 5)
				{
					if (compromisso[0].Length > 1)
					{
						if (compromisso[0].Substring(0, 6) != "**FINA")
						{
							compromisso[0] = CompromissoDASOito + "** " + compromisso[0];
						}
					}
					else
					{
						// With no text in the 08:00 slot, the code is shown alone with a trailing
						// "**".
						compromisso[0] = CompromissoDASOito + "**";
					}
				}
			}
			catch (Exception exc)
			{
			}
			// Cleared so the code is applied on one load only.
			CompromissoDASOito = "";
			// Each row is hour label, appointment text and date text. The hour label, for example
			// "08:30", is what GravaCompromisso later sends as p_hora.
			string[] AgendaFone0800 = new[] { "08:00", compromisso[0], DataAgendaTexto };
			string[] AgendaFone0830 = new[] { "08:30", compromisso[1], DataAgendaTexto };
			string[] AgendaFone0900 = new[] { "09:00", compromisso[2], DataAgendaTexto };
			string[] AgendaFone0930 = new[] { "09:30", compromisso[3], DataAgendaTexto };
			string[] AgendaFone1000 = new[] { "10:00", compromisso[4], DataAgendaTexto };
			string[] AgendaFone1030 = new[] { "10:30", compromisso[5], DataAgendaTexto };
			string[] AgendaFone1100 = new[] { "11:00", compromisso[6], DataAgendaTexto };
			string[] AgendaFone1130 = new[] { "11:30", compromisso[7], DataAgendaTexto };
			string[] AgendaFone1200 = new[] { "12:00", compromisso[8], DataAgendaTexto };
			string[] AgendaFone1230 = new[] { "12:30", compromisso[9], DataAgendaTexto };
			string[] AgendaFone1300 = new[] { "13:00", compromisso[10], DataAgendaTexto };
			string[] AgendaFone1330 = new[] { "13:30", compromisso[11], DataAgendaTexto };
			string[] AgendaFone1400 = new[] { "14:00", compromisso[12], DataAgendaTexto };
			string[] AgendaFone1430 = new[] { "14:30", compromisso[13], DataAgendaTexto };
			string[] AgendaFone1500 = new[] { "15:00", compromisso[14], DataAgendaTexto };
			string[] AgendaFone1530 = new[] { "15:30", compromisso[15], DataAgendaTexto };
			string[] AgendaFone1600 = new[] { "16:00", compromisso[16], DataAgendaTexto };
			string[] AgendaFone1630 = new[] { "16:30", compromisso[17], DataAgendaTexto };
			string[] AgendaFone1700 = new[] { "17:00", compromisso[18], DataAgendaTexto };
			string[] AgendaFone1730 = new[] { "17:30", compromisso[19], DataAgendaTexto };
			string[] AgendaFone1800 = new[] { "18:00", compromisso[20], DataAgendaTexto };
			string[] AgendaFone1830 = new[] { "18:30", compromisso[21], DataAgendaTexto };
			string[] AgendaFone1900 = new[] { "19:00", compromisso[22], DataAgendaTexto };
			string[] AgendaFone1930 = new[] { "19:30", compromisso[23], DataAgendaTexto };
			string[] AgendaFone2000 = new[] { "20:00", compromisso[24], DataAgendaTexto };

			DGCompromisso.Rows.Add(AgendaFone0800);
			DGCompromisso.Rows.Add(AgendaFone0830);
			DGCompromisso.Rows.Add(AgendaFone0900);
			DGCompromisso.Rows.Add(AgendaFone0930);
			DGCompromisso.Rows.Add(AgendaFone1000);
			DGCompromisso.Rows.Add(AgendaFone1030);
			DGCompromisso.Rows.Add(AgendaFone1100);
			DGCompromisso.Rows.Add(AgendaFone1130);
			DGCompromisso.Rows.Add(AgendaFone1200);
			DGCompromisso.Rows.Add(AgendaFone1230);
			DGCompromisso.Rows.Add(AgendaFone1300);
			DGCompromisso.Rows.Add(AgendaFone1330);
			DGCompromisso.Rows.Add(AgendaFone1400);
			DGCompromisso.Rows.Add(AgendaFone1430);
			DGCompromisso.Rows.Add(AgendaFone1500);
			DGCompromisso.Rows.Add(AgendaFone1530);
			DGCompromisso.Rows.Add(AgendaFone1600);
			DGCompromisso.Rows.Add(AgendaFone1630);
			DGCompromisso.Rows.Add(AgendaFone1700);
			DGCompromisso.Rows.Add(AgendaFone1730);
			DGCompromisso.Rows.Add(AgendaFone1800);
			DGCompromisso.Rows.Add(AgendaFone1830);
			DGCompromisso.Rows.Add(AgendaFone1900);
			DGCompromisso.Rows.Add(AgendaFone1930);
			DGCompromisso.Rows.Add(AgendaFone2000);

			// Only the appointment text can be edited; the hour label is the key for saving.
			DGCompromisso.Columns["hora"].ReadOnly = true;
			DGCompromisso.Columns[0].DisplayIndex = 1;
			DGCompromisso.Columns[1].DisplayIndex = 2;
			DGCompromisso.Columns[1].DisplayIndex = 2;

			// Converting both dates to short date strings and back drops the time of day, so the
			// "hoje" test compares calendar days only.
			DateTime DataAtual = DateTime.Parse(DateTime.Now.ToShortDateString());
			DateTime DataAlterada = DateTime.Parse(DataAgenda.ToShortDateString());
			string DataParte;
			if (DataAtual == DataAlterada)
			{
				DataParte = "hoje";
			}
			else
			{
				DataParte = DataAgendaTexto;
			}
			// 1 gives the singular header, 2 or more the plural, and 0 gives "Nenhum compromisso".
			if (compr > 0)
			{
				if (compr == 1)
				{
					DGCompromisso.Columns["compromisso"].HeaderText = "Você possui " + compr + " compromisso agendado para " + DataParte;
				}
				else
				{
					DGCompromisso.Columns["compromisso"].HeaderText = "Você possui " + compr + " compromissos agendados para " + DataParte;
				}
			}
			else
			{
				DGCompromisso.Columns["compromisso"].HeaderText = "Nenhum compromisso agendado para " + DataParte;
			}
		}
		//==============================================
		public void GravaCompromisso()
		{
			// EndEdit commits the cell being typed in, so Value below holds the new text. If the
			// text is non-empty, the current row is saved; if it is empty or the cell cannot be
			// read, the row's appointment is deleted.
			DGCompromisso.EndEdit();
			DGCompromisso.Refresh();
			try
			{

				// An untouched empty slot holds null, so ToString throws and the outer catch sends
				// it to ExcluiCompromisso, the same as clearing the text.
				if (DGCompromisso.CurrentRow.Cells["compromisso"].Value.ToString().Length > 0)
				{
					//Definicao do objeto de conexão
					var conexao = Classe.ConexaoBanco();
					var cmdExecuta = Classe.ConexaoComando("p_grava_sist_agenda_fone");
					cmdExecuta.Connection = conexao;
					cmdExecuta.CommandType = CommandType.StoredProcedure;

					try
					{
						// The user code is bound as Int16 and is sent again below as
						// p_agendado_por, so a user always schedules their own appointments here.
						cmdExecuta.Parameters.Add("p_usuario", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario;
						cmdExecuta.Parameters.Add("p_data", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells["data"].Value.ToString();
						// The hour goes as the row's label text, for example "14:30", not as a
						// number.
						cmdExecuta.Parameters.Add("p_hora", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells["hora"].Value.ToString();
						cmdExecuta.Parameters.Add("p_compromisso", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells["compromisso"].Value.ToString();
						cmdExecuta.Parameters.Add("p_agendado_por", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario;

						conexao.Open();
						cmdExecuta.ExecuteNonQuery();
						conexao.Close();
					}
					catch (Exception exc)
					{
						conexao.Close();
						cmdExecuta.Dispose();
						conexao.Dispose();
						MessageBox.Show(exc.Message);
						return;
					}
					finally
					{
						cmdExecuta.Dispose();
						conexao.Close();
						conexao.Dispose();
					}
					cmdExecuta.Dispose();
					conexao.Close();
					conexao.Dispose();
				}
				else
				{
					// Clearing a slot's text removes that appointment from the database.
					ExcluiCompromisso();
				}
			}
			catch (Exception exc)
			{
				// Any failure before the save, such as there being no current row, falls back to
				// deletion.
				ExcluiCompromisso();
			}
		}
		//==============================================
		public void ExcluiCompromisso()
		{
			// Deletes the current row's appointment by user, date text and hour label through
			// p_exclui_sist_agenda_fone. Database errors are shown; the outer empty catch ignores
			// failures outside it, such as there being no current row.
			try
			{
				//Definicao do objeto de conexão
				var conexao = Classe.ConexaoBanco();
				var cmdExecuta = Classe.ConexaoComando("p_exclui_sist_agenda_fone");
				cmdExecuta.Connection = conexao;
				cmdExecuta.CommandType = CommandType.StoredProcedure;

				try
				{
					cmdExecuta.Parameters.Add("p_usuario", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario;
					cmdExecuta.Parameters.Add("p_data", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells["data"].Value.ToString();
					cmdExecuta.Parameters.Add("p_hora", OracleType.VarChar).Value = DGCompromisso.CurrentRow.Cells["hora"].Value.ToString();

					conexao.Open();
					cmdExecuta.ExecuteNonQuery();
					conexao.Close();
				}
				catch (Exception exc)
				{
					MessageBox.Show(exc.Message);
					conexao.Close();
					cmdExecuta.Dispose();
					conexao.Dispose();
					return;
				}
				finally
				{
					cmdExecuta.Dispose();
					conexao.Close();
					conexao.Dispose();
				}
				cmdExecuta.Dispose();
				conexao.Close();
				conexao.Dispose();
			}
			catch (Exception exc)
			{
			}
		}
		//======================================
		private void DGCopromisso_RowLeave(System.Object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
		{
			// Saves or deletes the row being left, so each edit is written as soon as the user
			// moves to another row.
			GravaCompromisso();
		}
		/// <summary>
		/// Reloading rebuilds all 25 rows and the header count from the database.
		/// </summary>
		private void DGCompromisso_Leave(System.Object sender, System.EventArgs e)
		{
			LeAgenda();
		}
		//==========================================================
		private void BotaoAjuda_MouseHover(System.Object sender, System.EventArgs e)
		{
		}
		//===============================================================
		private void FiguraWWW_Click(System.Object sender, System.EventArgs e)
		{
			Process.Start("http://www.produto.example");
		}
		//=========================================================
		private void BotaoAgendaFone_MouseHover(System.Object sender, System.EventArgs e)
		{
		}
		//=========================================================
		private void BotaoAgendaFone_MouseLeave(System.Object sender, System.EventArgs e)
		{
		}
		//=========================================================
		private void BotaoBlocoNotas_MouseHover(System.Object sender, System.EventArgs e)
		{
		}
		//*************
		private void BotaoBlocoNotas_MouseLeave(System.Object sender, System.EventArgs e)
		{
		}
		//=========================================================
		private void BotaoBuscaProgramas_MouseHover(System.Object sender, System.EventArgs e)
		{
		}
		//*************
		private void BotaoBuscaProgramas_MouseLeave(System.Object sender, System.EventArgs e)
		{
		}
		//=========================================================
		private void BotaoAgendaCorporativa_MouseHover(System.Object sender, System.EventArgs e)
		{
		}
		//==============
		private void BotaoAgendaCorporativa_MouseLeave(System.Object sender, System.EventArgs e)
		{
		}
		//========================================================================
		private void BotaoRealTalk_MouseLeave(System.Object sender, System.EventArgs e)
		{
		}
		//######
		private void BotaoRealTalk_MouseHover(System.Object sender, System.EventArgs e)
		{
		}
		//=======================================================================
		private void BotaoSQL_MouseHover(System.Object sender, System.EventArgs e)
		{
		}
		//*************
		private void BotaoSQL_MouseLeave(System.Object sender, System.EventArgs e)
		{
		}
		//=========================================================
		private void BotaoAjuda_MouseLeave(System.Object sender, System.EventArgs e)
		{
		}
		//=========================================================
		private void BotaoCalculadora_MouseHover(System.Object sender, System.EventArgs e)
		{
		}
		//***************
		private void BotaoCalculadora_MouseLeave(System.Object sender, System.EventArgs e)
		{
		}
		//=========================================================
		private void Belvebex_FormClosed(System.Object sender, System.Windows.Forms.FormClosedEventArgs e)
		{

			// Closing first sets sincroniza_SALES to 'S' for the current company and branch, the
			// same flag timerComanda_Tick checks.
			BelvebexConecta.Default.strSQL = " Update sist_empresa set sincroniza_SALES = 'S' " +
																								" where empresa = " + BelvebexConecta.Default.CodigoEmpresa +
																								" and filial = " + BelvebexConecta.Default.CodigoFilial;
			Classe.DBdml(BelvebexConecta.Default.strSQL);

			try
			{

				_db = new BancoDados(Classe.ConexaoString());

				// Single quotes in the login are doubled so they stay inside the SQL string
				// literal.
				string sql = "UPDATE SIST_USUARIO SET USUARIO_CONECTADO = 'N'" +
						" WHERE LOGIN = '" + BelvebexConecta.Default.LoginUsuario.Replace("'", "''") + "'" +
						" AND CODIGO =" + BelvebexConecta.Default.codigo_usuario;

				_db.ExecuteNonQuerry(sql);

				// The main form is disposed and the login form is shown again with an empty
				// password. Any failure in this block is ignored.
				this.Dispose();
				this.Hide();
				BelvebexConecta.Default.TxtSenha.Text = "";
				BelvebexConecta.Default.Visible = true;
				BelvebexConecta.Default.Show();
			}
			catch
			{
			}
			// Kills the helper processes whose IDs were saved when they were started. If a process
			// has already exited or no ID was stored, GetProcessById throws, and the empty catch
			// ignores it.
			try
			{
				Process aux = Process.GetProcessById(_idProcessoRobozenthi);
				aux.Kill();
			}
			catch
			{
			}
			try
			{
				Process aux = Process.GetProcessById(_idProcessoAtualizador);
				aux.Kill();
			}
			catch
			{
			}
			// When usuariotexto is non-empty, the whole application exits instead of returning to
			// login.
			if ((BelvebexConecta.Default.usuariotexto.Length > 0))
			{
				this.DialogResult = System.Windows.Forms.DialogResult.Cancel;

				this.Dispose();
				this.Close();
				Application.Exit();
			}
		}
		//=========================================================
		private void CbEmpresa_SelectedValueChanged(object sender, System.EventArgs e)
		{

			// SelectedValue packs the company code in its first 3 characters and the branch in the
			// next 3; for example, "001002" gives company 1 and branch 2. A value that is too
			// short or not numeric throws and is ignored, leaving the earlier codes in place.
			try
			{
				BelvebexConecta.Default.CodigoEmpresa = int.Parse(CbEmpresa.SelectedValue.ToString().Substring(0, 3));
				BelvebexConecta.Default.CodigoFilial = int.Parse(CbEmpresa.SelectedValue.ToString().Substring(3, 3));
				LeLogoMarcas();
			}
			catch (Exception exc)
			{
			}

		}
		//===================
		private void BotaoAjuda_Click(System.Object sender, System.EventArgs e)
		{
			// Opens the local HTML manual under the program path; failures are ignored.
			try
			{
				Process.Start("file:///" + Classe.PathBelvebex() + "Manual/Index.html");
			}
			catch (Exception exc)
			{
			}
		}
		//###########=====================================
		private void FinanceiroPessoalToolStripMenuItem_Click(System.Object sender, System.EventArgs e)
		{
			FormControleFinanceiro.Default.Show();
		}
		//=================================================================================
		private void PainelPrincipal_MouseEnter(System.Object sender, System.EventArgs e)
		{
			AjustaAlturaModulo();
		}
		private void PainelPrincipal_MouseLeave(System.Object sender, System.EventArgs e)
		{
			AjustaAlturaModulo();
		}
		private void PainelPrincipal_Click(System.Object sender, System.EventArgs e)
		{
			AjustaAlturaModulo();
		}

		//#############
		private void meuEstiloToolStripMenuItem_Click(System.Object sender, System.EventArgs e)
		{
			FormEstilo.Default.Show();
		}
		//#################################################
		private void FiguraWWW_Click_1(System.Object sender, System.EventArgs e)
		{
			Process.Start("http://www.produto.example");
		}
		//#########################
		private void TxtPrograma_TextChanged(System.Object sender, System.EventArgs e)
		{

		}
		//##############################
		private void pictureBox1_Click(System.Object sender, System.EventArgs e)
		{
			// Starts Atualizador.exe from the program folder with session, user code and contact
			// email as arguments. Its process ID is kept so FormClosed can kill it.
			try
			{
				Process ProcessoAtualizador = new Process();
				ProcessoAtualizador.StartInfo.FileName = Application.StartupPath + "\\Atualizador.exe";
				// The double-quote character wraps the session value so it reaches the updater as
				// one argument even if it contains spaces.
				char Aspas = '\u0022';
				ProcessoAtualizador.StartInfo.Arguments = "-s" + Aspas + BelvebexConecta.Default.Sessao + Aspas + " -u" +
					BelvebexConecta.Default.CodigoUsuario + " -e" + BelvebexConecta.Default.EmailContato;
				ProcessoAtualizador.Start();
				_idProcessoAtualizador = ProcessoAtualizador.Id;
			}
			catch
			{
			}
		}
		//===============
		private void tileBarItem1_ItemClick(object sender, DevExpress.XtraEditors.TileItemEventArgs e)
		{
			// Runs program "339" through ExecutaPrograma.
			ExecutaPrograma("339");
		}

		/// <summary>
		/// Polls the sync flag for the current company and branch, treating a null flag as 'S'.
		/// When the flag is 'S', it starts the background worker.
		/// </summary>
		private void timerComanda_Tick(System.Object sender, System.EventArgs e)
		{
			string ConfSinc = Classe.DBRetornaValor("select nvl(sincroniza_SALES, 'S') from sist_empresa where empresa = " +
													BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);
			if (ConfSinc == "S")
			{
				// The timer is stopped before starting the worker, so no further ticks call
				// RunWorkerAsync while it runs; calling it on a busy worker throws.
				timerComanda.Enabled = false;
				bwComanda.RunWorkerAsync();
			}
		}
	}
}
