/*
 * Drives the administration, agenda, meter-import and mail screens end to end against the BELVEBEX
 * database under the ADMIN login. Each test opens its screen with Tela.Abre by program number,
 * fills controls it reaches by field name, and calls the screen's own handlers through Tela.Chama
 * inside Tela.Responde, which answers message boxes and keeps their texts. Most tests first delete
 * rows an earlier run may have left. Most then check that the save message is among the kept texts
 * and that a query joining the stored columns into one string equals the expected text.
 */
using System;
using System.IO;
using System.Linq;
using System.Net.Mail;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Administracao.Tests
{
    /// <summary>The jobs of the administration and agenda screens, each opened from the main form by
    /// its program number and driven through its own buttons.</summary>
    [Collection("Belvebex")]
    public class TrabalhosTests
    {
        /// <summary>A profile typed in a new row of the profiles grid is saved with the company,
        /// branch and defaults the new row takes, and gets its code on save.</summary>
        [Fact]
        public void ProfileTypedInTheGridIsSavedWithTheLoggedCompany()
        {
            // Removing the profile an earlier run saved keeps the final query to a single row.
            Tela.Executa("delete from sist_perfil where descricao = 'Perfil de teste'");
            Form0001 tela = Tela.Abre<Form0001>("1");
            Tela.Campo<TabControl>(tela, "c1GuiaGeral").SelectedTab = Tela.Campo<TabPage>(tela, "c1GuiaGeralPerfil");
            Application.DoEvents();
            var grade = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(tela, "c1TDBGridPerfil");
            grade.Focus();
            // NewRowIndex is the grid's empty last row, so editing it adds a record rather than
            // changing one.
            grade.CurrentCell = grade.Rows[grade.NewRowIndex].Cells[1];
            grade.BeginEdit(false);
            grade.EditingControl.Text = "Perfil de teste";
            // Marking the cell dirty before EndEdit makes the typed text count as a user edit that
            // is pushed to the bound row.
            grade.NotifyCurrentCellDirty(true);
            grade.EndEdit();
            // Leaving the row commits it to the profiles table.
            grade.CurrentCell = grade.Rows[0].Cells[1];
            Tela.Responde(() => Tela.Chama(tela, "BtGravar_Click", tela, EventArgs.Empty));

            Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
            // Expected: company 1 and branch 1 of the login, then the defaults S, N and N of
            // permite_chat, inativa_correntista and possui_privilegios; codigo is not null proves
            // the save assigned a code.
            Assert.Equal("1 1 S N N", Tela.Valor("select to_char(empresa) || ' ' || to_char(filial) || ' ' || permite_chat || ' ' || inativa_correntista || ' ' || possui_privilegios from sist_perfil where descricao = 'Perfil de teste' and codigo is not null"));
        }

        /// <summary>A program unticked in the profile's program tree loses its permission on save.</summary>
        [Fact]
        public void ProgramUntickedInTheTreeLosesItsPermissionOnSave()
        {
            Form0001 tela = Tela.Abre<Form0001>("1");
            try
            {
                // The screen opens on profile 1, so the tree's ticks are that profile's
                // permissions.
                Assert.Equal(1m, tela.PerfilConsultado);
                // Programs sit at the third level of the tree, under two levels of parent nodes,
                // and are found by the Tag PRG plus their number.
                TreeNode programa = Tela.Campo<TreeView>(tela, "ArvoreProgramas").Nodes.Cast<TreeNode>()
                    .SelectMany(m => m.Nodes.Cast<TreeNode>()).SelectMany(t => t.Nodes.Cast<TreeNode>())
                    .Single(n => Equals(n.Tag, "PRG9866"));
                // The starting tick proves the permission exists, so the count of 0 below comes
                // from the save.
                Assert.True(programa.Checked);
                programa.Checked = false;
                Tela.Responde(() => Tela.Chama(tela, "BtGravar_Click", tela, EventArgs.Empty));

                Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
                Assert.Equal("0", Tela.Valor("select to_char(count(*)) from sist_perfil_programas where perfil = 1 and programa = 9866"));
            }
            finally
            {
                // Deleting and then inserting leaves exactly one permission row whether or not the
                // save removed it, so later tests and runs start the same.
                Tela.Executa("delete from sist_perfil_programas where perfil = 1 and programa = 9866");
                Tela.Executa("insert into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9866, sysdate, 1)");
            }
        }

        /// <summary>A contact typed in a new row of the contact log is saved for the company chosen in
        /// the agenda, with the logged company, user and date the new row takes.</summary>
        [Fact]
        public void ContactTypedInTheLogIsSavedForTheChosenCompany()
        {
            Tela.Executa("delete from mark_empresas_atendimento where informacao = 'Retorno de teste'");
            Form0555 tela = Tela.Abre<Form0555>("555");
            var agenda = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(tela, "c1TDBGridAgenda");
            // Choosing agenda row 555 makes that company the owner of the contact log; DoEvents
            // lets the log follow the new row.
            agenda.CurrentCell = agenda.Rows.Cast<DataGridViewRow>()
                .First(r => r.DataBoundItem is System.Data.DataRowView v && Convert.ToString(v["codigo"]) == "555").Cells[1];
            Application.DoEvents();
            var grade = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(tela, "c1TDBGridAtendimento");
            grade.Focus();
            // The column is found by its bound field informacao, ignoring case, so the test does
            // not depend on column order.
            grade.CurrentCell = grade.Rows[grade.NewRowIndex].Cells[((DataGridView)grade).Columns.Cast<DataGridViewColumn>().First(c => c.DataPropertyName.Equals("informacao", StringComparison.OrdinalIgnoreCase)).Index];
            grade.BeginEdit(true);
            grade.EditingControl.Text = "Retorno de teste";
            grade.NotifyCurrentCellDirty(true);
            grade.EndEdit();
            // Leaving the row commits it to the log.
            grade.CurrentCell = grade.Rows[0].Cells[grade.CurrentCell.ColumnIndex];
            Tela.Responde(() => Tela.Chama(tela, "BtGravar_Click", null, null));

            Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
            // Expected: empresa 1 from the login, codigo 555 from the agenda row, login 1 and
            // today's date; the .NET '/' is the culture's date separator, '/' under the pt-BR
            // culture Tela.Abre sets, so 5 March 2030 prints 05/03/2030 on both sides.
            Assert.Equal("1 555 1 " + DateTime.Today.ToString("dd/MM/yyyy"), Tela.Valor("select to_char(empresa) || ' ' || to_char(codigo) || ' ' || to_char(login) || ' ' || to_char(data_contato, 'DD/MM/YYYY') from mark_empresas_atendimento where informacao = 'Retorno de teste'"));
        }

        /// <summary>
        /// A holiday with date, type and city is saved, and one with no date is refused and stored
        /// nowhere.
        /// </summary>
        [Fact]
        public void HolidaySavedFromTheCalendarIsStoredWithItsTypeAndCity()
        {
            Tela.Executa("delete from sist_feriado_calendario where descricao = 'Dia do Teste'");
            Form1791 tela = Tela.Abre<Form1791>("1791");
            Tela.Chama(tela, "NovoRegistro");
            Tela.Campo<TextBox>(tela, "TxtTitulo").Text = "Dia do Teste";
            Tela.Campo<MaskedTextBox>(tela, "TxtData").Text = "07/09/2030";
            // The type shown as Unico is stored as U, as the expected text below shows.
            Tela.Campo<ComboBox>(tela, "CBTipo").SelectedItem = "Unico";
            Tela.Campo<ComboBox>(tela, "CbCidade").SelectedValue = 4106902m;
            Tela.Responde(() => Tela.Chama(tela, "SalvarCadastro"));

            Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
            Assert.Equal("07/09/2030 U 4106902", Tela.Valor("select to_char(data, 'DD/MM/YYYY') || ' ' || tipo_feriado || ' ' || to_char(cidade) from sist_feriado_calendario where descricao = 'Dia do Teste'"));

            // The date is the calendar's key: a holiday without one is refused.
            Tela.Chama(tela, "NovoRegistro");
            Tela.Campo<TextBox>(tela, "TxtTitulo").Text = "Dia sem Data";
            Tela.Campo<MaskedTextBox>(tela, "TxtData").Text = "";
            Tela.Campo<ComboBox>(tela, "CBTipo").SelectedItem = "Unico";
            Tela.Responde(() => Tela.Chama(tela, "SalvarCadastro"));
            Assert.DoesNotContain("Cadastro salvo com sucesso", Tela.Mensagens);
            Assert.Equal("0", Tela.Valor("select to_char(count(*)) from sist_feriado_calendario where descricao = 'Dia sem Data'"));
            // Closing runs under Responde so any message box the close opens is answered instead
            // of waiting for a user.
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void CorporateAgendaSavesTheAppointmentOfTheLoggedUser()
        {
            Tela.Executa("delete from sist_agenda_fone where compromisso = 'Reunião de teste'");
            Form1585 tela = Tela.Abre<Form1585>("1585");
            tela.NovoRegistro();
            // A new record starts on the logged user, 1.
            Assert.Equal(1m, Tela.Campo<ComboBox>(tela, "CbUsuario").SelectedValue);
            Tela.Campo<DateTimePicker>(tela, "txtdata").Value = new DateTime(2030, 3, 5);
            Tela.Campo<ComboBox>(tela, "CBHora").SelectedItem = "09:30";
            Tela.Campo<TextBox>(tela, "TxtCompromisso").Text = "Reunião de teste";
            Tela.Responde(() => tela.SalvarCadastro());

            Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
            // Expected: usuario 1, the picked date 5 March 2030 as 05/03/2030, the hour text 09:30
            // and agendado_por 1, the logged user who made the entry.
            Assert.Equal("1 05/03/2030 09:30 1", Tela.Valor("select to_char(usuario) || ' ' || to_char(data, 'DD/MM/YYYY') || ' ' || hora_compromisso || ' ' || to_char(agendado_por) from sist_agenda_fone where compromisso = 'Reunião de teste'"));
        }

        /// <summary>The main form's Agenda Corporativa tile opens the agenda after it was opened by
        /// number and closed.</summary>
        [Fact]
        public void AgendaTileOpensTheCorporateAgendaAfterItWasOpenedByNumberAndClosed()
        {
            // The agenda is first opened by number and closed, so the tile must open it again
            // after the first one is gone.
            Tela.Abre<Form1585>("1585").Close();
            // The tile is found by its caption among the shortcut bar's buttons; Single fails if
            // there is none or more than one.
            Button tile = Tela.Campo<Control>(Belvebex.Default, "tileBarAtalhos").Controls.OfType<Button>().Single(b => b.Text == "Agenda Corporativa");
            Tela.Responde(tile.PerformClick);
            Form1585 agenda = Application.OpenForms.OfType<Form1585>().Single();
            Assert.True(agenda.Visible);
            agenda.Close();
        }

        /// <summary>Generating the month's agenda lists each customer and product group bought in the
        /// six months before it, with the last order, the monthly quantities, their average and the
        /// largest as potential; a note typed for a row is kept with the agenda on save.</summary>
        [Fact]
        public void OrderAgendaListsTheCustomersGroupsAndKeepsTheNoteOnSave()
        {
            // Informe rows must go first: their subquery finds the agenda codes only while those
            // agenda rows still exist.
            Tela.Executa("delete from coml_agenda_evvanor_informe where codigo_agenda in (select codigo from coml_agenda_evvanor where cliente = 10)");
            Tela.Executa("delete from coml_agenda_evvanor where cliente = 10");
            Tela.Executa("delete from coml_pedido_itens where empresa = 1 and filial = 1 and pedido in (9802, 9803)");
            Tela.Executa("delete from coml_pedido where empresa = 1 and filial = 1 and pedido in (9802, 9803)");
            // trunc(sysdate, 'MM') is the first day of this month, so this order falls 20 days
            // before it, in the previous month, and the cancelled one 10 days before it.
            Tela.Executa("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao) values (1, 1, 9802, 10, 40, trunc(sysdate, 'MM') - interval 20 day)");
            Tela.Executa("insert into coml_pedido_itens (empresa, filial, pedido, produto, qtde, preco_unitario) values (1, 1, 9802, '1001', 5, 20)");
            // A cancelled order is no purchase.
            Tela.Executa("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, data_canc) values (1, 1, 9803, 10, 40, trunc(sysdate, 'MM') - interval 10 day, sysdate)");
            Tela.Executa("insert into coml_pedido_itens (empresa, filial, pedido, produto, qtde, preco_unitario) values (1, 1, 9803, '1002', 7, 30)");

            FormAgendaEvvanor tela = Tela.Abre<FormAgendaEvvanor>("9802");
            Tela.Responde(() => Tela.Chama(tela, "btGerarAgenda_Click", tela, EventArgs.Empty));
            var agenda = Tela.Campo<System.Data.DataSet>(tela, "ds").Tables["Agenda"];
            System.Data.DataRow linha = agenda.Select("cliente = 10").Single();
            // Expected: grupo_produto 1, last order 9802 because the cancelled 9803 is ignored,
            // its quantity 5 and price 20, 5 in slot mes_ano_6, an average of 5 / 6 = 0.8333
            // printed as 0,833 by '0.###' under pt-BR, and potential 5, the largest month.
            Assert.Equal("1 9802 5 20 5 0,833 5", linha["grupo_produto"] + " " + linha["ultimo_pedido"] + " " + Convert.ToDecimal(linha["ultima_qtde"]).ToString("0.###") + " " +
                Convert.ToDecimal(linha["ultimo_preco"]).ToString("0.###") + " " + Convert.ToDecimal(linha["mes_ano_6_valor"]).ToString("0.###") + " " + Convert.ToDecimal(linha["consumo"]).ToString("0.###") + " " + Convert.ToDecimal(linha["potencial"]).ToString("0.###"));

            // Moving the form's CurrencyManager to the row makes the bound note box edit that row.
            Tela.Campo<CurrencyManager>(tela, "cm").Position = agenda.Rows.IndexOf(linha);
            var nota = Tela.Campo<Control>(tela, "TxtAdicionarInforme");
            nota.Text = "Ligar na segunda";
            // Leaving the box writes its text to the row.
            nota.DataBindings[0].WriteValue();
            Tela.Responde(() => Tela.Chama(tela, "BtGravar_Click", tela, EventArgs.Empty));

            Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
            Assert.Equal("Ligar na segunda 1", Tela.Valor("select i.informe || ' ' || to_char(i.login) from coml_agenda_evvanor_informe i, coml_agenda_evvanor a where a.cliente = 10 and i.codigo_agenda = a.codigo"));
        }

        /// <summary>The file's counts are added to the meters of the contract item whose serial
        /// the line names; lines of another month than the picker's, short, blank or with counts
        /// that are no numbers are left out.</summary>
        [Fact]
        public void MeterReadingImportAddsTheFileCountsToTheContractMetersAndSavesTheLoad()
        {
            // The folder is emptied so the import reads only the file written below.
            string pasta = Path.Combine(Path.GetTempPath(), "belvebex-leituras");
            Directory.CreateDirectory(pasta);
            foreach (string f in Directory.GetFiles(pasta))
                File.Delete(f);
            // Only the second line is kept: the third is February, the fourth has cinco as its
            // color count, the fifth is too short, the last is blank and the first is the header.
            File.WriteAllLines(Path.Combine(pasta, "carga.csv"), new[]
            {
                "Empresa;Data Final;Data Inicial;x;x;Serial;x;x;Color;x;x;Mono;PDC;Local;Modelo;Apelido;a;b",
                "1;31/03/2030 10:00:00;01/03/2030;x;x;SER-2259;x;x;50;x;x;250;P1;Sala;M1;Impressora;a;b",
                "1;28/02/2030 10:00:00;01/02/2030;x;x;SER-2259;x;x;9;x;x;9;P1;Sala;M1;Impressora;a;b",
                "1;31/03/2030 11:00:00;01/03/2030;x;x;SER-2259;x;x;cinco;x;x;9;P1;Sala;M1;Impressora;a;b",
                "1;31/03",
                ""
            });
            Tela.Executa("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo = 1057");
            // Parameter field 1057 of company 1, branch 1 is pointed at the temp folder, so the
            // import reads the file above.
            Tela.Executa("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 1057, '" + pasta + "/')");
            Tela.Executa("delete from coml_contrato_leitura_carga where serie = 'SER-2259'");

            Form2259 tela = Tela.Abre<Form2259>("9801");
            // Any day of March 2030 selects that month, which leaves the February line out.
            Tela.Campo<DateTimePicker>(tela, "pdCompPlano").Value = new DateTime(2030, 3, 15);
            Tela.Responde(() => Tela.Chama(tela, "btImportaArquivos_Click", tela, EventArgs.Empty));
            var grade = Tela.Campo<C1.Win.C1FlexGrid.C1FlexGrid>(tela, "fg");
            Assert.Equal(2, grade.Rows.Count);
            Tela.Responde(() => Tela.Chama(tela, "btGravaArquivos_Click", tela, EventArgs.Empty));

            // Expected: contract 2259, mono meter 1000 + 250 = 1250 with count 250, color meter
            // 200 + 50 = 250 with count 50, and referencia March 2030; 1000 and 200 are the meters
            // the contract item already held.
            Assert.Equal("2259 1000 1250 250 200 250 50 03/2030",
                Tela.Valor("select to_char(contrato) || ' ' || to_char(leitura_anterior_pt) || ' ' || to_char(leitura_atual_pt) || ' ' || to_char(contador_pt) || ' ' || " +
                           "to_char(leitura_anterior_color) || ' ' || to_char(leitura_atual_color) || ' ' || to_char(contador_color) || ' ' || to_char(referencia, 'MM/YYYY') " +
                           "from coml_contrato_leitura_carga where serie = 'SER-2259'"));
        }

        /// <summary>A message mailed to the mailbox comes in through the POP3 server: its sender,
        /// subject and text go to sac_email as pending (status 0), its attachment to the disk.</summary>
        [Fact]
        public void MailFetchStoresEachMessageOfTheMailboxInSacEmail()
        {
            // A fresh subject picks out this run's row in sac_email; Substring(8) skips "Chamado "
            // and leaves the eight hex digits, which also name the attachment.
            string assunto = "Chamado " + Guid.NewGuid().ToString("N").Substring(0, 8);
            using (var mensagem = new MailMessage("cliente@example.com", "automatico@mailbox.example", assunto, "A impressora parou."))
            using (var smtp = new SmtpClient("127.0.0.1", 2525))
            {
                mensagem.Attachments.Add(new Attachment(new MemoryStream(new byte[] { 1, 2, 3 }), "foto-" + assunto.Substring(8) + ".bin"));
                // The message is sent first, so the mailbox holds it when the screen fetches.
                smtp.Send(mensagem);
            }

            FormSACEmail tela = Tela.Abre<FormSACEmail>("9803");
            Tela.Responde(() => Tela.Chama(tela, "btnPesqEmails_Click", tela, EventArgs.Empty));

            Assert.True(Tela.Mensagens.Any(m => m.StartsWith("Mail received!")), string.Join("\n", Tela.Mensagens));
            // Expected: the sender, status 0 for pending, company 1 and the body; Trim drops
            // spaces or line breaks around the joined text.
            Assert.Equal("cliente@example.com|0|1|A impressora parou.", Tela.Valor("select remetente || '|' || to_char(status) || '|' || to_char(empresa) || '|' || mensagem from sac_email where assunto = '" + assunto + "'").Trim());
            Assert.True(File.Exists("C:\\Belvebex\\foto-" + assunto.Substring(8) + ".bin"));
        }
    }
}
