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

		public void ExecutaPrograma(string ProgramaExecutar)
		{
			this.Classe.Sessao = BelvebexConecta.Default.Sessao;
			long codigoPrograma;
			// Parsing and re-emitting the code makes the rest of the method see only a plain
			// integer, and every query below relies on that. It also drops leading zeros, so
			// "0042" becomes "42"; text that does not parse does nothing at all.
			if (!long.TryParse(ProgramaExecutar, out codigoPrograma))
			{
				return;
			}
			ProgramaExecutar = codigoPrograma.ToString();
			string tipoPrograma = "0";
			// With no logged-in user the menu hides itself instead of running anything.
			if (BelvebexConecta.Default.CodigoUsuario.Length == 0)
			{
				MessageBox.Show("Você precisa se conectar ao sistema");
				base.Hide();
				return;
			}
			bool flag = false;
			if (ProgramaExecutar.Length > 0)
			{
				// ModuloClicado is set by the module buttons' MouseDown handlers. It replays that
				// module's click before the lookup, then is reset to 0 so a later call from the
				// keyboard or a list does not replay it again.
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
				// A row comes back only when the user's access profile holds the program and the
				// program's business type is 0 or matches the session's. One contract value
				// bypasses the business-type filter.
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
					// If several rows match, the last row's path, title and type win. Any row at
					// all counts as access granted.
					while (reader.Read())
					{
						this.PathPrograma = reader.GetString(0);
						this.DescricaoPrograma = reader.GetString(1);
						tipoPrograma = reader.GetString(2);
						// The code is padded to four digits for display only, e.g. 42 gives "Title
						// [0042]". Codes longer than four digits are shown unchanged.
						this.DescricaoPrograma = this.DescricaoPrograma + " [" + ProgramaExecutar.PadLeft(4, '0') + "]";
						flag = true;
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
				// CodigoPrograma is set here and cleared only at the end, so every early return
				// below leaves it holding this code.
				this.CodigoPrograma = ProgramaExecutar;
				if (!flag)
				{
					MessageBox.Show("Você não possui acesso a este programa");
					return;
				}
				BelvebexConecta belvebex = BelvebexConecta.Default;
				// Every launch is logged before anything starts. If logging fails, the program is
				// not opened.
				belvebex.strSQL = "insert into sist_log_acesso (login, data, ip, programa, browser, empresa, filial) values ('" + Strings.Replace(BelvebexConecta.Default.LoginUsuario, "'", "''") + "', sysdate, '" + this.Classe.EnderecoIP() + "'," + ProgramaExecutar + ",'.NET', " + BelvebexConecta.Default.CodigoEmpresa + ", " + BelvebexConecta.Default.CodigoFilial + ")";
				if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
				{
					MessageBox.Show(this.Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					return;
				}
				bool flag3 = false;
				belvebex = BelvebexConecta.Default;
				// Any failure of this insert, typically because the row already exists, falls back
				// to updating that row's access date. Only a failed update aborts.
				belvebex.strSQL = "insert into sist_ultimos_acessos(programa, usuario, data_acesso)  values (" + ProgramaExecutar + ", " + BelvebexConecta.Default.CodigoUsuario + ", sysdate)";
				if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
				{
					flag3 = true;
				}
				if (flag3)
				{
					BelvebexConecta.Default.strSQL = " Update sist_ultimos_acessos  set data_acesso = sysdate where programa = " + ProgramaExecutar + " and usuario  = " + BelvebexConecta.Default.CodigoUsuario;
					if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
					{
						MessageBox.Show(this.Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
						return;
					}
				}
				// These codes pick a correspondent type and request type for the transition form.
				// For any other code str2 stays null and is passed as the empty text '', and num4
				// stays 0.
				string str2 = null;
				int num4 = 0;
				if (double.Parse(ProgramaExecutar) == 4.0)
				{
					str2 = "CON";
				}
				else if (double.Parse(ProgramaExecutar) == 233.0)
				{
					str2 = "REP";
				}
				else if (double.Parse(ProgramaExecutar) == 203.0)
				{
					str2 = "CLI";
				}
				else if (double.Parse(ProgramaExecutar) == 55.0)
				{
					str2 = "FUN";
				}
				else if (double.Parse(ProgramaExecutar) == 473.0)
				{
					str2 = "SOC";
				}
				else if (double.Parse(ProgramaExecutar) == 247.0)
				{
					str2 = "FOR";
				}
				else if (double.Parse(ProgramaExecutar) == 32.0)
				{
					str2 = "COR";
				}
				else if (double.Parse(ProgramaExecutar) == 131.0)
				{
					num4 = 0;
				}
				else if (double.Parse(ProgramaExecutar) == 132.0)
				{
					num4 = 1;
				}
				BelvebexConecta conecta2 = BelvebexConecta.Default;
				// Earlier transaction rows for this machine name and IP are removed before
				// launching, so the started program does not pick up leftovers from a previous
				// run.
				conecta2.strSQL = " delete from sist_transacao  where terminal = '" + Environment.MachineName + "' and ip  = '" + this.Classe.EnderecoIP() + "'";
				if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
				{
					MessageBox.Show(this.Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					return;
				}
				// Type 1 always runs the shared transition form, not the stored path. The real
				// program code travels in P_PROGRAMA.
				if (tipoPrograma == "1")
				{
					string fileName;
					try
					{
						fileName = "ifrun60.exe";
						this.PathPrograma = "form_transicao.fmx";
						string str4 = this.Classe.PathBelvebex() + this.PathPrograma + " " + this.StringConexao + " p_ip='" + this.Classe.EnderecoIP() + "' p_terminal='" + Environment.MachineName + "' P_PROGRAMA=" + ProgramaExecutar + " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + " p_filial=" + BelvebexConecta.Default.CodigoFilial + " p_login=" + BelvebexConecta.Default.CodigoUsuario + " p_tipo_requisicao=" + Conversions.ToString(num4) + " p_tipo_correntista='" + str2 + "' p_cliente=" + Conversions.ToString(this.CodigoCliente) + " p_sessao=" + Conversions.ToString(Strings.Chr(34)) + BelvebexConecta.Default.Sessao + Conversions.ToString(Strings.Chr(34));
						// Programs 713 and 723 take a title handed over through Default. That
						// value is used once and cleared whether or not it was set, so a second
						// launch gets the plain command line. 713 also overrides p_filial with
						// filial_713, while 723 keeps the session's branch.
						if (double.Parse(ProgramaExecutar) == 713.0)
						{
							if (Default.titulo_713.Length > 0)
							{
								str4 = this.Classe.PathBelvebex() + this.PathPrograma + " " + this.StringConexao + " p_ip='" + this.Classe.EnderecoIP() + "' p_terminal='" + Environment.MachineName + "' P_PROGRAMA=" + ProgramaExecutar + " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + " p_filial=" + Conversions.ToString(Default.filial_713) + " p_filial_titulo=" + Conversions.ToString(Default.filial_713) + " p_titulo=" + Conversions.ToString(Strings.Chr(34)) + Default.titulo_713 + Conversions.ToString(Strings.Chr(34)) + " p_login=" + BelvebexConecta.Default.CodigoUsuario + " p_tipo_requisicao=" + Conversions.ToString(num4) + " p_tipo_correntista='" + str2 + "' p_cliente=" + Conversions.ToString(this.CodigoCliente) + " p_sessao=" + Conversions.ToString(Strings.Chr(34)) + BelvebexConecta.Default.Sessao + Conversions.ToString(Strings.Chr(34));
							}
							Default.titulo_713 = string.Empty;
						}
						if (double.Parse(ProgramaExecutar) == 723.0)
						{
							if (Default.titulo_723.Length > 0)
							{
								str4 = this.Classe.PathBelvebex() + this.PathPrograma + " " + this.StringConexao + " p_ip='" + this.Classe.EnderecoIP() + "' p_terminal='" + Environment.MachineName + "' P_PROGRAMA=" + ProgramaExecutar + " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + " p_filial=" + BelvebexConecta.Default.CodigoFilial + " p_filial_titulo=" + Conversions.ToString(Default.filial_723) + " p_titulo=" + Conversions.ToString(Strings.Chr(34)) + Default.titulo_723 + Conversions.ToString(Strings.Chr(34)) + " p_login=" + BelvebexConecta.Default.CodigoUsuario + " p_tipo_requisicao=" + Conversions.ToString(num4) + " p_tipo_correntista='" + str2 + "' p_cliente=" + Conversions.ToString(this.CodigoCliente) + " p_sessao=" + Conversions.ToString(Strings.Chr(34)) + BelvebexConecta.Default.Sessao + Conversions.ToString(Strings.Chr(34));
							}
							Default.titulo_723 = string.Empty;
						}
						Process.Start(fileName, str4);
					}
					catch (Exception exception5)
					{
						MessageBox.Show(exception5.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					}
				}
				else if (tipoPrograma == "2")
				{
					try
					{
						string str5 = "rwrun60.exe";
						// Reports are run with the stored path as module and the padded title as
						// p_titulo_programa.
						string str6 = " module='" + this.Classe.PathBelvebex() + this.PathPrograma + "' USERID='" + this.StringConexao + "' p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + "  p_filial=" + BelvebexConecta.Default.CodigoFilial + "  p_login=" + BelvebexConecta.Default.CodigoUsuario + "  p_titulo_programa='" + this.DescricaoPrograma + "'";
						Process.Start(str5, str6);
					}
					catch (Exception exception6)
					{
						MessageBox.Show(exception6.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					}
				}
				else if (this.PathPrograma.Substring(this.PathPrograma.Length - 3, 3).ToUpper() == "OGR")
				{
					try
					{
						string file_name = "ifrun60.exe";
						this.PathPrograma = "form_transicao.fmx";
						// Unlike type 1, this command line carries no p_sessao.
						string str9 = this.Classe.PathBelvebex() + this.PathPrograma + " " + this.StringConexao + " p_ip='" + this.Classe.EnderecoIP() + "' p_terminal='" + Environment.MachineName + "' P_PROGRAMA=" + ProgramaExecutar + " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa + " p_filial=" + BelvebexConecta.Default.CodigoFilial + " p_login=" + BelvebexConecta.Default.CodigoUsuario + " p_tipo_requisicao=" + Conversions.ToString(num4) + " p_tipo_correntista='" + str2 + "' p_cliente=" + Conversions.ToString(this.CodigoCliente);
						Process.Start(file_name, str9);
					}
					catch (Exception exception7)
					{
						MessageBox.Show(exception7.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					}
				}
				else if (tipoPrograma == "4")
				{
					// An empty separator array splits on whitespace. The first token is an
					// executable relative to the application folder and the second is its
					// argument. Further tokens are dropped, and a path without a second token
					// leaves str12 empty through the ignored exception.
					string[] strArray = this.PathPrograma.Split(new char[0]);
					string str11 = "";
					string str12 = "";
					try
					{
						str11 = strArray[0];
						str12 = strArray[1];
					}
					catch (Exception)
					{
					}
					// Session, program, company, branch and user are always appended after the
					// stored argument.
					string str13 = "-s" + Conversions.ToString(Strings.Chr(34)) + BelvebexConecta.Default.Sessao + Conversions.ToString(Strings.Chr(34)) + " -p" + ProgramaExecutar + " -e" + BelvebexConecta.Default.CodigoEmpresa + " -f" + BelvebexConecta.Default.CodigoFilial + " -u" + BelvebexConecta.Default.CodigoUsuario;
					try
					{
						string str14 = Application.StartupPath + Path.DirectorySeparatorChar;
						Process.Start(str14 + str11, str12 + " " + str13);
					}
					catch (Exception)
					{
						MessageBox.Show("O programa " + ProgramaExecutar + " " + str11 + " não foi encontrado no sistema operacional");
					}
				}
				else if (tipoPrograma == "3")
				{
					// Type 3 stores the class name of a form inside this executable.
					this.CriaInstancia(this.PathPrograma);
				}
				else if (tipoPrograma == "5")
				{
					this.CriaInstancia("FormRelatorio");
				}
				// The recent list is reloaded only after a launch branch has run. Early returns
				// skip it.
				BelvebexConecta.Default.AlimentaUltimosAcessos();
			}
			this.CodigoPrograma = "";
		}

		/// <summary>
		/// Opens every form class in this assembly whose simple name equals Path exactly, with case
		/// counting and the namespace ignored. Only classes deriving directly from Form are
		/// considered. When nothing matches, nothing happens.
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
					// Every candidate form is written to the console, not just the match.
					Console.WriteLine(types[index].Name.ToString() + " ---- " + types[index].FullName.ToString());
					if (types[index].Name.Equals(Path))
					{
						Form form2 = (Form)Activator.CreateInstance(types[index]);
						form2.Show();
					}
				}
				index++;
			}
		}

		private void TxtPrograma_Enter(object sender, EventArgs e)
		{
			BelvebexConecta.Default.Visible = false;
			this.AjustaAlturaModulo();
			// Selecting the text lets a new code replace the previous one by typing.
			this.TxtPrograma.SelectAll();
		}

		private void TxtPrograma_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
		{
			this.AjustaAlturaModulo();
			if (e.KeyCode == Keys.Return)
			{
				string programaExecutar = Conversions.ToString(this.TxtPrograma.Text);
				this.ExecutaPrograma(programaExecutar);
			}
		}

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
			// Going through the short date string drops the time part of the selection.
			this.DataAgenda = DateAndTime.DateValue(e.Start.ToShortDateString());
			this.LeAgenda();
		}

		private void CBFavoritos_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				// SelectedValue must not be null here. An empty list with Return pressed throws.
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
		/// The code is validated the same way as in ExecutaPrograma, so only an integer reaches the
		/// statement. A duplicate favourite is reported with the database error text.
		/// </summary>
		public void AdicionarFavoritos(string CodigoPrograma)
		{
			long programa;
			if (!long.TryParse(CodigoPrograma, out programa))
			{
				return;
			}
			BelvebexConecta conecta = BelvebexConecta.Default;
			conecta.strSQL = "insert into sist_favoritos (programa, usuario) values(" + programa.ToString() + ", " + BelvebexConecta.Default.CodigoUsuario + ")";
			if (!this.Classe.DBdml(BelvebexConecta.Default.strSQL))
			{
				MessageBox.Show(this.Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
		}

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
		/// Favourites are re-read from the database and the tile bar is rebuilt, so the screen
		/// matches what was actually stored.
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
			string programaExecutar = Conversions.ToString(this.TxtPrograma.Text);
			this.ExecutaPrograma(programaExecutar);
		}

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
		/// Returns true with an address when one is found. A literal IP is returned as is. A name
		/// with one address returns that address even if it is IPv6. A name with several addresses
		/// returns the first IPv4 one, or false if there is none. Lookup errors give false and null
		/// rather than throwing.
		/// </summary>
		public static bool GetResolvedConnecionIPAddress(string serverNameOrURL, out System.Net.IPAddress resolvedIPAddress)
		{
			bool flag2 = false;
			System.Net.IPHostEntry hostEntry = null;
			System.Net.IPAddress address = null;
			try
			{
				if (System.Net.IPAddress.TryParse(serverNameOrURL, out address))
				{
					flag2 = true;
				}
				else
				{
					hostEntry = System.Net.Dns.GetHostEntry(serverNameOrURL);
					if (((hostEntry != null) && (hostEntry.AddressList != null)) && (hostEntry.AddressList.Length > 0))
					{
						if (hostEntry.AddressList.Length == 1)
						{
							address = hostEntry.AddressList[0];
							flag2 = true;
						}
						else
						{
							foreach (System.Net.IPAddress address2 in hostEntry.AddressList)
							{
								if (address2.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork)
								{
									address = address2;
									flag2 = true;
									break;
								}
							}
						}
					}
				}
			}
			catch (Exception)
			{
				flag2 = false;
				address = null;
			}
			finally
			{
				// Assigning in finally guarantees the out parameter is set on every path.
				resolvedIPAddress = address;
			}
			return flag2;
		}

		/// <summary>
		/// Holidays of type "U" are bolded for their own date only. All other holidays are
		/// collected as annual dates, taking only day and month.
		/// </summary>
		private void CarregaFeriados()
		{
			// Room for 31 annual holidays, but only slots 0 to 29 are turned into dates below.
			// Slots that are never filled keep 1 January 2008, which is itself bolded every year.
			decimal[] numArray = new decimal[0x1f];
			decimal[] numArray2 = new decimal[0x1f];
			decimal[] numArray3 = new decimal[0x1f];
			int index = 0;
			int num2 = 0x1d;
			for (int i = 0; i <= num2; i++)
			{
				numArray[i] = 2008M;
				numArray2[i] = 1M;
				numArray3[i] = 1M;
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
					decimal num4 = 0M;
					try
					{
						// A null city reads as 0. Such rows apply to every city, while rows with a
						// city code apply only to the session's city.
						num4 = reader.GetDecimal(5);
					}
					catch (Exception)
					{
						num4 = 0M;
					}
					if ((num4 == BelvebexConecta.Default.CodigoCidade) || (num4 == 0M))
					{
						if (reader.GetString(4) == "U")
						{
							string str2 = reader.GetString(2);
							string str3 = reader.GetString(1);
							string str4 = reader.GetString(0);
							// Year, month and day come back as text from to_char and are converted
							// back to numbers, e.g. "2024","03","29" gives 29 March 2024.
							this.CalendarioAgenda.AddBoldedDate(new DateTime(Conversions.ToInteger(Conversions.ToDecimal(str2)), Conversions.ToInteger(Conversions.ToDecimal(str3)), Conversions.ToInteger(Conversions.ToDecimal(str4))));
							this.CalendarioAgenda.UpdateBoldedDates();
						}
						else
						{
							string str5 = reader.GetString(2);
							string str6 = reader.GetString(1);
							string str7 = reader.GetString(0);
							numArray[index] = Conversions.ToDecimal(str5);
							numArray2[index] = Conversions.ToDecimal(str6);
							numArray3[index] = Conversions.ToDecimal(str7);
							// A row beyond the 31st raises an index error. It is caught below, the
							// message is shown, and no annual dates are set at all.
							index++;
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
			DateTime[] dates = new DateTime[] { new DateTime((int)numArray[0], (int)numArray2[0], (int)numArray3[0]), new DateTime((int)numArray[1], (int)numArray2[1], (int)numArray3[1]), new DateTime((int)numArray[2], (int)numArray2[2], (int)numArray3[2]), new DateTime((int)numArray[3], (int)numArray2[3], (int)numArray3[3]), new DateTime((int)numArray[4], (int)numArray2[4], (int)numArray3[4]), new DateTime((int)numArray[5], (int)numArray2[5], (int)numArray3[5]), new DateTime((int)numArray[6], (int)numArray2[6], (int)numArray3[6]), new DateTime((int)numArray[7], (int)numArray2[7], (int)numArray3[7]), new DateTime((int)numArray[8], (int)numArray2[8], (int)numArray3[8]), new DateTime((int)numArray[9], (int)numArray2[9], (int)numArray3[9]), new DateTime((int)numArray[10], (int)numArray2[10], (int)numArray3[10]), new DateTime((int)numArray[11], (int)numArray2[11], (int)numArray3[11]), new DateTime((int)numArray[12], (int)numArray2[12], (int)numArray3[12]), new DateTime((int)numArray[13], (int)numArray2[13], (int)numArray3[13]), new DateTime((int)numArray[14], (int)numArray2[14], (int)numArray3[14]), new DateTime((int)numArray[15], (int)numArray2[15], (int)numArray3[15]), new DateTime((int)numArray[0x10], (int)numArray2[0x10], (int)numArray3[0x10]), new DateTime((int)numArray[0x11], (int)numArray2[0x11], (int)numArray3[0x11]), new DateTime((int)numArray[0x12], (int)numArray2[0x12], (int)numArray3[0x12]), new DateTime((int)numArray[0x13], (int)numArray2[0x13], (int)numArray3[0x13]), new DateTime((int)numArray[20], (int)numArray2[20], (int)numArray3[20]), new DateTime((int)numArray[0x15], (int)numArray2[0x15], (int)numArray3[0x15]), new DateTime((int)numArray[0x16], (int)numArray2[0x16], (int)numArray3[0x16]), new DateTime((int)numArray[0x17], (int)numArray2[0x17], (int)numArray3[0x17]), new DateTime((int)numArray[0x18], (int)numArray2[0x18], (int)numArray3[0x18]), new DateTime((int)numArray[0x19], (int)numArray2[0x19], (int)numArray3[0x19]), new DateTime((int)numArray[0x1a], (int)numArray2[0x1a], (int)numArray3[0x1a]), new DateTime((int)numArray[0x1b], (int)numArray2[0x1b], (int)numArray3[0x1b]), new DateTime((int)numArray[0x1c], (int)numArray2[0x1c], (int)numArray3[0x1c]), new DateTime((int)numArray[0x1d], (int)numArray2[0x1d], (int)numArray3[0x1d]) };
			// Assigning the whole array replaces any annual dates set earlier.
			this.CalendarioAgenda.AnnuallyBoldedDates = dates;
		}
	}
}
