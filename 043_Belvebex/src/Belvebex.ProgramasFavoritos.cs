/*
 * Launches numbered programs for the connected user and keeps the favorites, recent-access list
 * and agenda calendar on the main form up to date. ExecutaPrograma parses a program code and
 * checks through a query that the user's profile grants it. It then logs the access, records it as
 * a recent access and clears this terminal's transaction rows. Finally it starts an external
 * runtime, a standalone executable or a form class from this assembly, chosen by the program type
 * the query returned. The text box, the two combo boxes and their menus all feed into
 * ExecutaPrograma or into the favorites insert and delete, and after each favorites change the
 * list and tile bar are reloaded. Module buttons store a number in ModuloClicado on mouse down,
 * which ExecutaPrograma replays once and then clears.
 */
namespace Belvebex
{
	using global::ClasseBelvebex;
	using global::Microsoft.VisualBasic;
	using global::Microsoft.VisualBasic.CompilerServices;
	using global::System;
	using global::System.Collections;
	using global::System.ComponentModel;
	using global::System.Data;
	using global::System.Data.OracleClient;
	using global::System.Diagnostics;
	using global::System.Drawing;
	using global::System.IO;
	using global::System.Reflection;
	using global::System.Windows.Forms;
	using global::System.Windows.Forms.DataVisualization.Charting;

	public partial class Belvebex : Form
	{

		/// <summary>
		/// Runs the program whose code is given. Non-numeric input returns silently, and an empty
		/// user code hides this form. Along the way it sets PathPrograma, DescricaoPrograma and
		/// CodigoPrograma, and CodigoPrograma is cleared only when the method reaches its end.
		/// </summary>
		public void ExecutaPrograma(string ProgramaExecutar)
		{
			// Copies the connection form's session into Classe before any database work is done
			// through that helper.
			this.Classe.Sessao = BelvebexConecta.Default.Sessao;
			long codigoPrograma;
			if (!long.TryParse(ProgramaExecutar, out codigoPrograma))
			{
				return;
			}
			// Normalizes the code through long, so "0042" becomes "42". The normalized text is
			// what goes into every SQL statement and command line below.
			ProgramaExecutar = codigoPrograma.ToString();
			// The default "0" matches no type branch, so unless a row overrides it only the OGR
			// path-suffix branch can launch anything.
			string tipoPrograma = "0";
			if (BelvebexConecta.Default.CodigoUsuario.Length == 0)
			{
				MessageBox.Show("Você precisa se conectar ao sistema");
				base.Hide();
				return;
			}
			bool possuiAcesso = false;
			if (ProgramaExecutar.Length > 0)
			{
				// Replays the click of the module button last pressed, as recorded by the
				// MouseDown handlers, and then resets ModuloClicado so a later run does not repeat
				// it.
				if (this.ModuloClicado == 1)
				{
					this.BotaoFinanceiro_Click(null, null);
				}
				else if (this.ModuloClicado == 2)
				{
					this.BotaoAdm_Click(null, null);
				}
				else if (this.ModuloClicado == 3)
				{
					this.BotaoComercial_Click(null, null);
				}
				else if (this.ModuloClicado == 4)
				{
					this.BotaoEngenharia_Click(null, null);
				}
				else if (this.ModuloClicado == 5)
				{
					this.BotaoControladoria_Click(null, null);
				}
				else if (this.ModuloClicado == 6)
				{
					this.BotaoCentroControle_Click(null, null);
				}
				this.ModuloClicado = 0;
				// Returns the path, the title and the type as text only when the user's access
				// profile lists the program. The program's business type must also be 0 or equal
				// the connection's TipoNegocio, unless the contract CNPJ equals the literal in the
				// query. The program's modulo_05 must also exist in sist_consulti_modulos.
				string text = "SELECT b.path, b.titulo, to_char(b.tipo_programa)  from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = " + ProgramaExecutar + " and a.perfil = d.perfil_acesso  and d.codigo = " + BelvebexConecta.Default.CodigoUsuario + " and a.programa = b.codigo " + " and (('" + BelvebexConecta.Default.CnpjContrato + "' = '13627822000149') " + " or (b.tipo_negocio = 0 or b.tipo_negocio = " + Conversions.ToString(BelvebexConecta.Default.TipoNegocio) + "))" + " and b.modulo_05 = c.modulo ";
				OracleConnection connection = this.Classe.ConexaoBanco();
				OracleCommand command = this.Classe.ConexaoComando(text);
				command.Connection = connection;
				command.CommandType = CommandType.Text;
				OracleDataReader reader;
				try
				{
					connection.Open();
					reader = this.Classe.DBReader();
					reader = command.ExecuteReader();
					// If several rows match, the last one wins. Each row appends the code padded
					// to four digits: title "X" for program 42 becomes "X [0042]", while 12345
					// stays "[12345]".
					while (reader.Read())
					{
						this.PathPrograma = reader.GetString(0);
						this.DescricaoPrograma = reader.GetString(1);
						tipoPrograma = reader.GetString(2);
						this.DescricaoPrograma = this.DescricaoPrograma + " [" + ProgramaExecutar.PadLeft(4, '0') + "]";
						possuiAcesso = true;
					}
				}
				catch (Exception error)
				{
					// On failure the connection is released and the error is shown, and the method
					// returns before any logging or launch.
					command.Dispose();
					connection.Close();
					connection.Dispose();
					MessageBox.Show(error.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					return;
				}
				finally
				{
					command.Dispose();
					connection.Close();
					connection.Dispose();
				}
				// CodigoPrograma is assigned even when access is denied. It then stays set,
				// because that early return skips the reset at the end.
				this.CodigoPrograma = ProgramaExecutar;
				if (!possuiAcesso)
				{
					MessageBox.Show("Você não possui acesso a este programa");
					return;
				}
				// Logs every granted access with the login, IP, company and branch, doubling
				// apostrophes in the login so it fits inside the SQL literal. A failed insert
				// stops the launch.
				BelvebexConecta.Default.strSQL = "insert into sist_log_acesso (login, data, ip, programa, browser, empresa, filial) values ('" + Strings.Replace(BelvebexConecta.Default.LoginUsuario, "'", "''") + "', sysdate, '" + this.Classe.EnderecoIP() + "'," + ProgramaExecutar + ",'.NET', " + BelvebexConecta.Default.CodigoEmpresa + ", " + BelvebexConecta.Default.CodigoFilial + ")";
				if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
				{
					MessageBox.Show(this.Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					return;
				}
				// Any failure of the insert is treated as an existing row for this program and
				// user, and an update of its date is tried instead. Only a failure of that update
				// stops the launch.
				BelvebexConecta.Default.strSQL = "insert into sist_ultimos_acessos(programa, usuario, data_acesso)  values (" + ProgramaExecutar + ", " + BelvebexConecta.Default.CodigoUsuario + ", sysdate)";
				if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
				{
					BelvebexConecta.Default.strSQL = " Update sist_ultimos_acessos  set data_acesso = sysdate where programa = " + ProgramaExecutar + " and usuario  = " + BelvebexConecta.Default.CodigoUsuario;
					if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
					{
						MessageBox.Show(this.Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
						return;
					}
				}
				// These codes pick a correspondent type and request type for the transition form.
				// For any other code tipoCorrentista stays null and is passed as the empty text '',
				// and tipoRequisicao stays 0.
				string tipoCorrentista = null;
				int tipoRequisicao = 0;
				// Compares the normalized code numerically. Program 131 leaves tipoRequisicao at
				// its default 0, and 132 sets it to 1.
				if (double.Parse(ProgramaExecutar) == 4.0)
				{
					tipoCorrentista = "CON";
				}
				else if (double.Parse(ProgramaExecutar) == 233.0)
				{
					tipoCorrentista = "REP";
				}
				else if (double.Parse(ProgramaExecutar) == 203.0)
				{
					tipoCorrentista = "CLI";
				}
				else if (double.Parse(ProgramaExecutar) == 55.0)
				{
					tipoCorrentista = "FUN";
				}
				else if (double.Parse(ProgramaExecutar) == 473.0)
				{
					tipoCorrentista = "SOC";
				}
				else if (double.Parse(ProgramaExecutar) == 247.0)
				{
					tipoCorrentista = "FOR";
				}
				else if (double.Parse(ProgramaExecutar) == 32.0)
				{
					tipoCorrentista = "COR";
				}
				else if (double.Parse(ProgramaExecutar) == 131.0)
				{
					tipoRequisicao = 0;
				}
				else if (double.Parse(ProgramaExecutar) == 132.0)
				{
					tipoRequisicao = 1;
				}
				// Removes the sist_transacao rows keyed by this machine's name and IP before any
				// program is started. If the delete fails, nothing is launched.
				BelvebexConecta.Default.strSQL = " delete from sist_transacao  where terminal = '" + Environment.MachineName + "' and ip  = '" + this.Classe.EnderecoIP() + "'";
				if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
				{
					MessageBox.Show(this.Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					return;
				}
				// Type "1" always opens form_transicao.fmx through ifrun60.exe. It passes the
				// connection string, IP, terminal, program, company, branch, login, request and
				// correspondent types, client code and the quoted session.
				if (tipoPrograma == "1")
				{
					string fileName;
					try
					{
						fileName = "ifrun60.exe";
						this.PathPrograma = "form_transicao.fmx";
						string linhaComando = this.Classe.PathBelvebex() + this.PathPrograma + " " + this.StringConexao + " p_ip='" + this.Classe.EnderecoIP() + "' p_terminal='" + Environment.MachineName + "' P_PROGRAMA=" + ProgramaExecutar + " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + " p_filial=" + BelvebexConecta.Default.CodigoFilial + " p_login=" + BelvebexConecta.Default.CodigoUsuario + " p_tipo_requisicao=" + Conversions.ToString(tipoRequisicao) + " p_tipo_correntista='" + tipoCorrentista + "' p_cliente=" + Conversions.ToString(this.CodigoCliente) + " p_sessao=" + Conversions.ToString(Strings.Chr(34)) + BelvebexConecta.Default.Sessao + Conversions.ToString(Strings.Chr(34));
						// For 713 with a pending title, the command adds p_filial_titulo and a
						// quoted p_titulo, and p_filial also becomes filial_713. The title is then
						// cleared whether or not it was used, so it applies to one launch only.
						if (double.Parse(ProgramaExecutar) == 713.0)
						{
							if (Default.titulo_713.Length > 0)
							{
								linhaComando = this.Classe.PathBelvebex() + this.PathPrograma + " " + this.StringConexao + " p_ip='" + this.Classe.EnderecoIP() + "' p_terminal='" + Environment.MachineName + "' P_PROGRAMA=" + ProgramaExecutar + " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + " p_filial=" + Conversions.ToString(Default.filial_713) + " p_filial_titulo=" + Conversions.ToString(Default.filial_713) + " p_titulo=" + Conversions.ToString(Strings.Chr(34)) + Default.titulo_713 + Conversions.ToString(Strings.Chr(34)) + " p_login=" + BelvebexConecta.Default.CodigoUsuario + " p_tipo_requisicao=" + Conversions.ToString(tipoRequisicao) + " p_tipo_correntista='" + tipoCorrentista + "' p_cliente=" + Conversions.ToString(this.CodigoCliente) + " p_sessao=" + Conversions.ToString(Strings.Chr(34)) + BelvebexConecta.Default.Sessao + Conversions.ToString(Strings.Chr(34));
							}
							Default.titulo_713 = string.Empty;
						}
						// For 723 with a pending title, the same extra parameters are added from
						// filial_723 and titulo_723, but p_filial stays CodigoFilial. The title is
						// again cleared after the check.
						if (double.Parse(ProgramaExecutar) == 723.0)
						{
							if (Default.titulo_723.Length > 0)
							{
								linhaComando = this.Classe.PathBelvebex() + this.PathPrograma + " " + this.StringConexao + " p_ip='" + this.Classe.EnderecoIP() + "' p_terminal='" + Environment.MachineName + "' P_PROGRAMA=" + ProgramaExecutar + " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + " p_filial=" + BelvebexConecta.Default.CodigoFilial + " p_filial_titulo=" + Conversions.ToString(Default.filial_723) + " p_titulo=" + Conversions.ToString(Strings.Chr(34)) + Default.titulo_723 + Conversions.ToString(Strings.Chr(34)) + " p_login=" + BelvebexConecta.Default.CodigoUsuario + " p_tipo_requisicao=" + Conversions.ToString(tipoRequisicao) + " p_tipo_correntista='" + tipoCorrentista + "' p_cliente=" + Conversions.ToString(this.CodigoCliente) + " p_sessao=" + Conversions.ToString(Strings.Chr(34)) + BelvebexConecta.Default.Sessao + Conversions.ToString(Strings.Chr(34));
							}
							Default.titulo_723 = string.Empty;
						}
						Process.Start(fileName, linhaComando);
					}
					catch (Exception exception)
					{
						MessageBox.Show(exception.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					}
				}
				else if (tipoPrograma == "2")
				{
					try
					{
						// Type "2" runs the report module at PathPrograma through rwrun60.exe. It
						// passes the connection string as USERID and the description, including
						// its "[code]" suffix, as the report title.
						string fileName = "rwrun60.exe";
						string linhaComando = " module='" + this.Classe.PathBelvebex() + this.PathPrograma + "' USERID='" + this.StringConexao + "' p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + "  p_filial=" + BelvebexConecta.Default.CodigoFilial + "  p_login=" + BelvebexConecta.Default.CodigoUsuario + "  p_titulo_programa='" + this.DescricaoPrograma + "'";
						Process.Start(fileName, linhaComando);
					}
					catch (Exception exception)
					{
						MessageBox.Show(exception.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					}
				}
				else if (this.PathPrograma.Substring(this.PathPrograma.Length - 3, 3).ToUpper() == "OGR")
				{
					try
					{
						string file_name = "ifrun60.exe";
						this.PathPrograma = "form_transicao.fmx";
						string linhaComando = this.Classe.PathBelvebex() + this.PathPrograma + " " + this.StringConexao + " p_ip='" + this.Classe.EnderecoIP() + "' p_terminal='" + Environment.MachineName + "' P_PROGRAMA=" + ProgramaExecutar + " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + " p_filial=" + BelvebexConecta.Default.CodigoFilial + " p_login=" + BelvebexConecta.Default.CodigoUsuario + " p_tipo_requisicao=" + Conversions.ToString(tipoRequisicao) + " p_tipo_correntista='" + tipoCorrentista + "' p_cliente=" + Conversions.ToString(this.CodigoCliente);
						Process.Start(file_name, linhaComando);
					}
					catch (Exception exception)
					{
						MessageBox.Show(exception.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					}
				}
				else if (tipoPrograma == "4")
				{
					// An empty separator array splits on whitespace. The first token is an
					// executable relative to the application folder and the second is its
					// argument. Further tokens are dropped, and a path without a second token
					// leaves argumento empty through the ignored exception.
					string[] partes = this.PathPrograma.Split(new char[0]);
					string executavel = "";
					string argumento = "";
					try
					{
						executavel = partes[0];
						argumento = partes[1];
					}
					catch (Exception)
					{
					}
					// Session arguments follow the path's own argument, for example: argumento
					// -s"session" -p42 -e<company> -f<branch> -u<user>.
					string parametrosSessao = "-s" + Conversions.ToString(Strings.Chr(34)) + BelvebexConecta.Default.Sessao + Conversions.ToString(Strings.Chr(34)) + " -p" + ProgramaExecutar + " -e" + BelvebexConecta.Default.CodigoEmpresa + " -f" + BelvebexConecta.Default.CodigoFilial + " -u" + BelvebexConecta.Default.CodigoUsuario;
					try
					{
						// The executable is resolved against the application's startup folder, not
						// the current directory.
						string pastaAplicacao = Application.StartupPath + Path.DirectorySeparatorChar;
						Process.Start(pastaAplicacao + executavel, argumento + " " + parametrosSessao);
					}
					catch (Exception)
					{
						// Any failure to start is reported as the program not being found,
						// whatever the actual cause.
						MessageBox.Show("O programa " + ProgramaExecutar + " " + executavel + " não foi encontrado no sistema operacional");
					}
				}
				else if (tipoPrograma == "3")
				{
					// Type "3" treats PathPrograma as the simple name of a form class in this
					// assembly.
					this.CriaInstancia(this.PathPrograma);
				}
				else if (tipoPrograma == "5")
				{
					// Type "5" always opens the FormRelatorio form, whatever the path.
					this.CriaInstancia("FormRelatorio");
				}
				// Reloads the recent-access list for every program that got this far, including
				// unknown types and launches that reported an error.
				BelvebexConecta.Default.AlimentaUltimosAcessos();
			}
			this.CodigoPrograma = "";
		}

		/// <summary>
		/// Scans every type in the executing assembly whose direct base type is Form and writes
		/// each one's name to the console. Each type whose simple Name equals Path gets a new
		/// instance shown. Forms that derive from another form class are never matched, and when no
		/// name matches nothing opens.
		/// </summary>
		public void CriaInstancia(string Path)
		{
			Assembly executingAssembly = Assembly.GetExecutingAssembly();
			Type[] types = executingAssembly.GetTypes();
			int index = 0;
			while (index < types.Length)
			{
				Type baseType = types[index].BaseType;
				if (baseType.ToString() == "System.Windows.Forms.Form")
				{
					Console.WriteLine(types[index].Name.ToString() + " ---- " + types[index].FullName.ToString());
					if (types[index].Name.Equals(Path))
					{
						Form form = (Form)Activator.CreateInstance(types[index]);
						form.Show();
					}
				}
				index++;
			}
		}

		/// <summary>
		/// Hides the connection form and selects the whole text, so typing replaces the previous
		/// code.
		/// </summary>
		private void TxtPrograma_Enter(object sender, EventArgs e)
		{
			BelvebexConecta.Default.Visible = false;
			this.AjustaAlturaModulo();
			this.TxtPrograma.SelectAll();
		}

		/// <summary>
		/// Pressing Enter runs the typed code. AjustaAlturaModulo runs on every key before that
		/// check.
		/// </summary>
		private void TxtPrograma_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
		{
			this.AjustaAlturaModulo();
			if (e.KeyCode == Keys.Return)
			{
				string programaExecutar = this.TxtPrograma.Text;
				this.ExecutaPrograma(programaExecutar);
			}
		}

		/// <summary>
		/// The MouseDown handlers map Financeiro to 1, Adm to 2, Comercial to 3, Engenharia to 4,
		/// Controladoria to 5 and CentroControle to 6. These are the numbers ExecutaPrograma
		/// replays.
		/// </summary>
		private void BotaoFinanceiro_MouseDown(object sender, MouseEventArgs e)
		{
			this.ModuloClicado = 1;
		}

		private void BotaoAdm_MouseDown(object sender, MouseEventArgs e)
		{
			this.ModuloClicado = 2;
		}

		private void BotaoEngenharia_MouseDown(object sender, MouseEventArgs e)
		{
			this.ModuloClicado = 4;
		}

		private void BotaoControladoria_MouseDown(object sender, MouseEventArgs e)
		{
			this.ModuloClicado = 5;
		}

		private void BotaoComercial_MouseDown(object sender, MouseEventArgs e)
		{
			this.ModuloClicado = 3;
		}

		private void BotaoCentroControle_MouseDown(object sender, MouseEventArgs e)
		{
			this.ModuloClicado = 6;
		}

		private void BotaoAgendaFone_Click(object sender, EventArgs e)
		{
			FormAgendaTelefone.Default.Show();
		}

		private void CalendarioAgenda_DateSelected(object sender, DateRangeEventArgs e)
		{
			// Round-trips the start date through its short-date text to drop the time part, then
			// reloads the agenda for that day.
			this.DataAgenda = DateAndTime.DateValue(e.Start.ToShortDateString());
			this.LeAgenda();
		}

		private void CBFavoritos_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				// The combo's SelectedValue holds the program code, and ExecutaPrograma parses it.
				string programaExecutar = this.CBFavoritos.SelectedValue.ToString();
				this.ExecutaPrograma(programaExecutar);
			}
		}

		private void CbUltimosAcessos_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				string programaExecutar = this.CbUltimosAcessos.SelectedValue.ToString();
				this.ExecutaPrograma(programaExecutar);
			}
		}

		/// <summary>
		/// Adds the program to this user's favorites. A non-numeric code is ignored without a
		/// message, and a database failure is shown as an error.
		/// </summary>
		public void AdicionarFavoritos(string CodigoPrograma)
		{
			long programa;
			if (!long.TryParse(CodigoPrograma, out programa))
			{
				return;
			}
			BelvebexConecta.Default.strSQL = "insert into sist_favoritos (programa, usuario) values(" + programa.ToString() + ", " + BelvebexConecta.Default.CodigoUsuario + ")";
			if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
			{
				MessageBox.Show(this.Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
		}

		/// <summary>
		/// Deletes this user's favorite row for the program. A non-numeric code is ignored, and a
		/// failed delete is shown.
		/// </summary>
		public void RemoverFavoritos(string CodigoPrograma)
		{
			long programa;
			if (!long.TryParse(CodigoPrograma, out programa))
			{
				return;
			}
			BelvebexConecta.Default.strSQL = "delete from sist_favoritos where programa = " + programa.ToString() + " and  usuario = " + BelvebexConecta.Default.CodigoUsuario;
			if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
			{
				MessageBox.Show(this.Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
		}

		/// <summary>
		/// The favorites list and tile bar are reloaded even when the insert was skipped or failed.
		/// </summary>
		private void MnuProgramaFavoritos_Click(object sender, EventArgs e)
		{
			this.AdicionarFavoritos(this.TxtPrograma.Text);
			BelvebexConecta.Default.AlimentaFavoritos();
			this.PreencheTilebarFavoritos();
		}

		private void MnuRemoverFavoritos_Click(object sender, EventArgs e)
		{
			this.RemoverFavoritos(this.TxtPrograma.Text);
			BelvebexConecta.Default.AlimentaFavoritos();
			this.PreencheTilebarFavoritos();
		}

		private void MnuProgramaExecutar_Click(object sender, EventArgs e)
		{
			string programaExecutar = this.TxtPrograma.Text;
			this.ExecutaPrograma(programaExecutar);
		}

		/// <summary>
		/// Works like the text-box menus above, but takes the code from the recent-access combo's
		/// selected value.
		/// </summary>
		private void MnuUltimosFavoritos_Click(object sender, EventArgs e)
		{
			this.AdicionarFavoritos(this.CbUltimosAcessos.SelectedValue.ToString());
			BelvebexConecta.Default.AlimentaFavoritos();
			this.PreencheTilebarFavoritos();
		}

		private void MnuUltimosRemove_Click(object sender, EventArgs e)
		{
			this.RemoverFavoritos(this.CbUltimosAcessos.SelectedValue.ToString());
			BelvebexConecta.Default.AlimentaFavoritos();
			this.PreencheTilebarFavoritos();
		}

		private void MnuUltimosExecutar_Click(object sender, EventArgs e)
		{
			string programaExecutar = Conversions.ToString(this.CbUltimosAcessos.SelectedValue);
			this.ExecutaPrograma(programaExecutar);
		}

		/// <summary>
		/// A literal IP address is returned as it is. Otherwise DNS is asked: a single result is
		/// taken whatever its family, while among several only the first IPv4 address is taken.
		/// Several addresses with no IPv4 among them return false with null. Any exception also
		/// gives false and null, and the out value is assigned in finally on every path.
		/// </summary>
		public static bool GetResolvedConnecionIPAddress(string serverNameOrURL, out System.Net.IPAddress resolvedIPAddress)
		{
			bool resolved = false;
			System.Net.IPHostEntry hostEntry = null;
			System.Net.IPAddress address = null;
			try
			{
				if (System.Net.IPAddress.TryParse(serverNameOrURL, out address))
				{
					resolved = true;
				}
				else
				{
					hostEntry = System.Net.Dns.GetHostEntry(serverNameOrURL);
					if (((hostEntry != null) && (hostEntry.AddressList != null)) && (hostEntry.AddressList.Length > 0))
					{
						if (hostEntry.AddressList.Length == 1)
						{
							address = hostEntry.AddressList[0];
							resolved = true;
						}
						else
						{
							foreach (System.Net.IPAddress candidate in hostEntry.AddressList)
							{
								if (candidate.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork)
								{
									address = candidate;
									resolved = true;
									break;
								}
							}
						}
					}
				}
			}
			catch (Exception)
			{
				resolved = false;
				address = null;
			}
			finally
			{
				resolvedIPAddress = address;
			}
			return resolved;
		}

		private void CarregaFeriados()
		{
			// Each array has 31 slots. Indices 0 to 29 start as 1 January, so any of those slots
			// that no holiday fills still bolds that date every year.
			decimal[] anos = new decimal[0x1f];
			decimal[] meses = new decimal[0x1f];
			decimal[] dias = new decimal[0x1f];
			int index = 0;
			int ultimaPosicao = 0x1d;
			for (int i = 0; i <= ultimaPosicao; i++)
			{
				anos[i] = 2008M;
				meses[i] = 1M;
				dias[i] = 1M;
			}
			DateTime today = DateAndTime.Today;
			this.BoldWeekendDays(today.Year);
			string strSQL = "SELECT to_char(data, 'DD') dia, to_char(data, 'MM') mes, to_char(data, 'YYYY') ano,  descricao, tipo_feriado, cidade " +
				" from sist_feriado_calendario order by data";
			OracleConnection connection = this.Classe.ConexaoBanco();
			OracleCommand command = this.Classe.ConexaoComando(strSQL);
			command.Connection = connection;
			command.CommandType = CommandType.Text;
			try
			{
				connection.Open();
				OracleDataReader reader = this.Classe.DBReader();
				reader = command.ExecuteReader();
				while (reader.Read())
				{
					// A city value that cannot be read counts as 0. Rows are kept when their city
					// is 0 or the user's city.
					decimal cidade = 0M;
					try
					{
						cidade = reader.GetDecimal(5);
					}
					catch (Exception)
					{
						cidade = 0M;
					}
					if ((cidade == BelvebexConecta.Default.CodigoCidade) || (cidade == 0M))
					{
						// Type "U" bolds that exact date in its own year. Any other type is queued
						// as a yearly date while room remains in the arrays, and later rows are
						// dropped.
						if (reader.GetString(4) == "U")
						{
							string ano = reader.GetString(2);
							string mes = reader.GetString(1);
							string dia = reader.GetString(0);
							this.CalendarioAgenda.AddBoldedDate(new DateTime(Conversions.ToInteger(Conversions.ToDecimal(ano)), Conversions.ToInteger(Conversions.ToDecimal(mes)), Conversions.ToInteger(Conversions.ToDecimal(dia))));
							this.CalendarioAgenda.UpdateBoldedDates();
						}
						else
						{
							string ano = reader.GetString(2);
							string mes = reader.GetString(1);
							string dia = reader.GetString(0);
							if (index < anos.Length)
							{
								anos[index] = Conversions.ToDecimal(ano);
								meses[index] = Conversions.ToDecimal(mes);
								dias[index] = Conversions.ToDecimal(dia);
								index++;
							}
						}
					}
				}
			}
			catch (Exception error)
			{
				command.Dispose();
				connection.Close();
				connection.Dispose();
				MessageBox.Show(error.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
				return;
			}
			finally
			{
				command.Dispose();
				connection.Close();
				connection.Dispose();
			}
			command.Dispose();
			connection.Close();
			connection.Dispose();
			// Builds the yearly list from indices 0 to 29. Only month and day matter here, so a
			// row with "25", "12", "2010" bolds 25 December in every year.
			DateTime[] dates = new DateTime[] { new DateTime((int)anos[0], (int)meses[0], (int)dias[0]), new DateTime((int)anos[1], (int)meses[1], (int)dias[1]), new DateTime((int)anos[2], (int)meses[2], (int)dias[2]), new DateTime((int)anos[3], (int)meses[3], (int)dias[3]), new DateTime((int)anos[4], (int)meses[4], (int)dias[4]), new DateTime((int)anos[5], (int)meses[5], (int)dias[5]), new DateTime((int)anos[6], (int)meses[6], (int)dias[6]), new DateTime((int)anos[7], (int)meses[7], (int)dias[7]), new DateTime((int)anos[8], (int)meses[8], (int)dias[8]), new DateTime((int)anos[9], (int)meses[9], (int)dias[9]), new DateTime((int)anos[10], (int)meses[10], (int)dias[10]), new DateTime((int)anos[11], (int)meses[11], (int)dias[11]), new DateTime((int)anos[12], (int)meses[12], (int)dias[12]), new DateTime((int)anos[13], (int)meses[13], (int)dias[13]), new DateTime((int)anos[14], (int)meses[14], (int)dias[14]), new DateTime((int)anos[15], (int)meses[15], (int)dias[15]), new DateTime((int)anos[0x10], (int)meses[0x10], (int)dias[0x10]), new DateTime((int)anos[0x11], (int)meses[0x11], (int)dias[0x11]), new DateTime((int)anos[0x12], (int)meses[0x12], (int)dias[0x12]), new DateTime((int)anos[0x13], (int)meses[0x13], (int)dias[0x13]), new DateTime((int)anos[20], (int)meses[20], (int)dias[20]), new DateTime((int)anos[0x15], (int)meses[0x15], (int)dias[0x15]), new DateTime((int)anos[0x16], (int)meses[0x16], (int)dias[0x16]), new DateTime((int)anos[0x17], (int)meses[0x17], (int)dias[0x17]), new DateTime((int)anos[0x18], (int)meses[0x18], (int)dias[0x18]), new DateTime((int)anos[0x19], (int)meses[0x19], (int)dias[0x19]), new DateTime((int)anos[0x1a], (int)meses[0x1a], (int)dias[0x1a]), new DateTime((int)anos[0x1b], (int)meses[0x1b], (int)dias[0x1b]), new DateTime((int)anos[0x1c], (int)meses[0x1c], (int)dias[0x1c]), new DateTime((int)anos[0x1d], (int)meses[0x1d], (int)dias[0x1d]) };
			// Replaces any yearly dates set earlier, while the one-off bolded dates added above
			// remain.
			this.CalendarioAgenda.AnnuallyBoldedDates = dates;
		}
	}
}
