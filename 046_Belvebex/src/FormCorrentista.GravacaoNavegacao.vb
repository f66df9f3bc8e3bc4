' Loads, saves and moves between correntista records on this form, together with the extra record
' for the current program code (247, 4 or 233) and that record's child grids. ConsultaCorrentista
' clears every table in ds and refills it for codigoSelecionado, which it takes from the search
' grid when empty. Gravar validates, assigns missing codes, pushes control and grid edits into ds,
' and writes the parent tables before the child tables. The navigation, row-change and filter
' handlers call VerificaGravacao before they load or move, and the navigation buttons move only
' when ValidaErros finds no error. Validation state lives in three ErrorProviders created by
' declaraErros, read by ValidaErros and cleared by AnulaErros.
Imports System.Data.OracleClient
Partial Public Class FormCorrentista
    Inherits System.Windows.Forms.Form

#Region "Procedimentos"

    ''' <summary>
    ''' Fills consulta_Correntista in ds through adapterConsultaCorrentista; no select parameters
    ''' are set here.
    ''' </summary>
    Private Sub Preenche()
        Me.adapterConsultaCorrentista.Fill(Me.ds, "consulta_Correntista")
    End Sub

    ''' <summary>
    ''' Saves without asking; BtGravar_Click asks for confirmation first. Validation runs again
    ''' here, so any caller stops before writing when a field is in error. Exceptions from the
    ''' adapters are not caught here and go up to the caller.
    ''' </summary>
    Private Sub Gravar()
        Dim v_comando As String
        If codigoPrograma = 247 Then
            Me.GuiaGradeFornecedor.Select()
            Me.GuiaGradeFornecedor.Show()
        End If

        ' ValidaCPFCNPJ and ValidaInscEstadual each clear their own ErrorProvider before checking,
        ' so their result reflects the current field values and not an earlier check.
        ValidaCampos()
        ValidaCPFCNPJ()
        ValidaInscEstadual()
        ValidaPIS()
        Me.GuiaDadosBasicos.Select()
        Me.GuiaDadosBasicos.Show()

        ' If any error is found, nothing is written, no code is assigned and the user stays on the
        ' form.
        If ValidaErros() Then
            MessageBox.Show("Não é possível gravar, favor corrigir o(s) erro(s) no cadastro")
            Exit Sub
        End If

        Dim v_correntista As Decimal = 0

        ' A new correntista gets the highest existing code below 500000 plus one; nvl turns an
        ' empty table into 0, giving 1. Example: existing codes 10, 42 and 600000 give 43.
        If Me.CorrCodigo.Text.Length < 1 Then
            Classe.Sessao = Me.Sessao
            v_correntista = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from sist_correntista where codigo < 500000")
            Me.CorrCodigo.Text = v_correntista.ToString
        End If

        ' The program-specific record gets the correntista's code when it has none yet, so both
        ' rows share the same key.
        If codigoPrograma = 247 Then
            If Me.FornCodigo.Text.Length < 1 Then
                Me.FornCodigo.Text = Me.CorrCodigo.Text
            End If
        ElseIf codigoPrograma = 4 Then
            If Me.ContCodigo.Text.Length < 1 Then
                Me.ContCodigo.Text = Me.CorrCodigo.Text
            End If
        ElseIf codigoPrograma = 233 Then
            If Me.ReprCodigo.Text.Length < 1 Then
                Me.ReprCodigo.Text = Me.CorrCodigo.Text
            End If
        End If
        ' These audit fields are overwritten on every save with the current user and time, for
        ' existing records as well as new ones.
        Me.CorrUsuarioCadastro.Text = BelvebexConecta.Default.CodigoUsuario.ToString
        Me.CorrUltimaAlteracao.Text = Date.Now.ToString
        Me.CorrUsuarioAlteracao.Text = Classe.DBNomeUsuario(Convert.ToDecimal(BelvebexConecta.Default.CodigoUsuario))

        ' EndCurrentEdit pushes pending control edits into the current DataRow of each
        ' CurrencyManager; without it the last typed values would not be in ds when the adapters
        ' write.
        cm.EndCurrentEdit()
        cmFornecedor.EndCurrentEdit()
        cmContador.EndCurrentEdit()
        cmRepresentante.EndCurrentEdit()
        ' Pushes any grid cell still being edited into its table before the child tables are
        ' written.
        AtualizarGrade()
        ' Parent tables are written first, so the rows that the child tables point to already
        ' exist when the children are sent. If any Update throws, the steps after it do not run,
        ' and tables written before it stay written.
        adapterCorrentista.Update(ds.Tables("sist_correntista"))
        adapterFornecedor.Update(ds.Tables("cpag_fornecedor"))
        adapterContador.Update(ds.Tables("cont_contabilista"))
        adapterRepresentante.Update(ds.Tables("coml_repres"))

        ' Rows added in the grids may have a blank parent key. Blank keys are filled from
        ' CorrCodigo and blank municipio from the selected city. ToString on DBNull yields an
        ' empty string, so null and empty count alike.
        If codigoPrograma = 247 Then
            For i As Integer = 0 To ds.Tables("sist_correntista_atividade").Rows.Count - 1 Step +1
                If ds.Tables("sist_correntista_atividade").Rows(i)("correntista").ToString.Length < 1 Then
                    Me.ds.Tables("sist_correntista_atividade").Rows(i)("correntista") = Me.CorrCodigo.Text
                End If
                If ds.Tables("sist_correntista_atividade").Rows(i)("municipio").ToString.Length < 1 Then
                    ' CbCidade.SelectedValue must be set here; with no city selected, ToString on
                    ' Nothing throws and the save stops before the child tables are written.
                    Me.ds.Tables("sist_correntista_atividade").Rows(i)("municipio") = Me.CbCidade.SelectedValue.ToString
                End If
            Next
            For i As Integer = 0 To ds.Tables("cpag_fornecedor_veiculo").Rows.Count - 1 Step +1
                ' An exception on a vehicle row is ignored, and that row keeps whatever fornecedor
                ' value it had.
                Try
                    If ds.Tables("cpag_fornecedor_veiculo").Rows(i)("fornecedor").ToString.Length < 1 Then
                        Me.ds.Tables("cpag_fornecedor_veiculo").Rows(i)("fornecedor") = Me.CorrCodigo.Text
                    End If
                Catch
                End Try
            Next
        End If
        If codigoPrograma = 233 Then
            For i As Integer = 0 To ds.Tables("coml_repres_regiao").Rows.Count - 1 Step +1
                If ds.Tables("coml_repres_regiao").Rows(i)("repres").ToString.Length < 1 Then
                    Me.ds.Tables("coml_repres_regiao").Rows(i)("repres") = Me.CorrCodigo.Text
                End If
            Next
        End If
        ' The three child adapters run whatever the program code is; a table with no changed rows
        ' sends nothing.
        adapterAtividadesMunicipais.Update(ds.Tables("sist_correntista_atividade"))
        adapterVeiculosFornecedor.Update(ds.Tables("cpag_fornecedor_veiculo"))
        adapterRegiaoRepresentante.Update(ds.Tables("coml_repres_regiao"))

        ' AcceptChanges marks every row unchanged, so a later Gravar does not send the same
        ' inserts or updates again.
        ds.Tables("sist_correntista").AcceptChanges()
        ds.Tables("cpag_fornecedor").AcceptChanges()
        ds.Tables("sist_correntista_atividade").AcceptChanges()
        ds.Tables("cpag_fornecedor_veiculo").AcceptChanges()
        ds.Tables("cont_contabilista").AcceptChanges()
        ds.Tables("coml_repres").AcceptChanges()
        ds.Tables("coml_repres_regiao").AcceptChanges()
        Try
            ' With parametro292 set to S, a link between the current empresa and this correntista
            ' is inserted. Any error here is ignored, so it never blocks the success message;
            ' quotes in the code are doubled before concatenation.
            If parametro292 = "S" Then
                v_comando = "insert into sist_correntista_empresa (empresa, correntista, replicar_registro) " & _
                            " values (" & BelvebexConecta.Default.CodigoEmpresa & ", '" & Me.CorrCodigo.Text.Replace("'", "''") & "', 'S')"
                Classe.DBdml(v_comando)
            End If
        Catch
        End Try
        ' The error icons are cleared only after every write has completed.
        AnulaErros()
        MessageBox.Show("Cadastro salvo com sucesso")
    End Sub

    ''' <summary>
    ''' Validates before asking, so the user is never asked to confirm a record that has errors;
    ''' Gravar then validates again after Yes.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravar.Click
        If codigoPrograma = 247 Then
            Me.GuiaGradeFornecedor.Select()
            Me.GuiaGradeFornecedor.Show()
        End If
        ValidaCampos()
        ValidaCPFCNPJ()
        ValidaInscEstadual()
        ValidaPIS()
        Me.GuiaDadosBasicos.Select()
        Me.GuiaDadosBasicos.Show()

        If ValidaErros() Then
            MessageBox.Show("Não é possível gravar, favor corrigir o(s) erro(s) no cadastro")
            Exit Sub
        End If


        Try
            Dim result As DialogResult
            result = DialogResult.No
            ' Button2 makes No the default answer, so pressing Enter does not save.
            result = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = DialogResult.Yes Then
                Gravar()
            End If
        Catch v_exception As Exception
            MessageBox.Show(v_exception.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the correntista for codigoSelecionado, the program-specific record and its child rows,
    ''' then enables either the data panels or the insert panel, depending on whether that record
    ''' exists. codigoSelecionado is emptied after a load, so the next call reads the search grid
    ''' again.
    ''' </summary>
    Private Sub ConsultaCorrentista()

        Try
            If codigoSelecionado.Length < 1 Then
                ' Column 0 of the search grid's current row is used as the code; if reading it
                ' fails, codigoSelecionado keeps its value.
                codigoSelecionado = Me.c1TDBGridPesquisa(Me.c1TDBGridPesquisa.Row, 0).ToString
            End If

        Catch
        End Try

        Try
            ' Child tables are cleared before the tables they belong to, so no parent row is
            ' removed while child rows still point to it; errors are ignored.
            Me.ds.Tables("cpag_fornecedor_veiculo").Clear()
            Me.ds.Tables("sist_correntista_atividade").Clear()
            Me.ds.Tables("cont_contabilista").Clear()
            Me.ds.Tables("cpag_fornecedor").Clear()
            Me.ds.Tables("coml_repres_regiao").Clear()
            Me.ds.Tables("coml_repres").Clear()
            Me.ds.Tables("sist_correntista").Clear()
        Catch
        End Try

        ' A value of -1 loads nothing and leaves the tables empty. Because the reset below is
        ' skipped in that case, codigoSelecionado stays -1 until something else changes it.
        If codigoSelecionado <> "-1" Then
            If codigoSelecionado.Length >= 1 Then
                Try

                    Me.adapterCorrentista.SelectCommand.Parameters(":codigo").Value = codigoSelecionado
                    ' Fill adds to the table cleared above, so ds holds only the selected
                    ' correntista.
                    Me.adapterCorrentista.Fill(Me.ds, "sist_correntista")
                    If codigoPrograma = 247 Then 'fornecedor
                        Me.adapterFornecedor.SelectCommand.Parameters(":codigo").Value = codigoSelecionado
                        Me.adapterFornecedor.Fill(Me.ds, "cpag_fornecedor")
                        ' FornCodigo is empty when Fill found no supplier row for this code; then
                        ' only the insert panel is enabled and the vehicle tab is hidden.
                        If Me.FornCodigo.Text.Length >= 1 Then
                            Me.painelDadosBasicos.Enabled = True
                            Me.painelOutrasInformacoes.Enabled = True
                            Me.painelClassificacaoFornecedor.Enabled = True
                            Me.PainelVeiculosTransportador.Enabled = True
                            Me.GuiaVeiculosTransportador.TabVisible = True
                            Me.PainelInsereFornecedor.Enabled = False
                        Else
                            Me.painelDadosBasicos.Enabled = False
                            Me.painelOutrasInformacoes.Enabled = False
                            Me.painelClassificacaoFornecedor.Enabled = False
                            Me.PainelVeiculosTransportador.Enabled = False
                            Me.GuiaVeiculosTransportador.TabVisible = False
                            Me.PainelInsereFornecedor.Enabled = True
                        End If
                        ' The activity drop-down depends on the selected city, so it is rebuilt on
                        ' each load. The old control is disposed and the grid column is pointed at
                        ' the new one. With no city, Convert.ToInt32 of Nothing gives 0.
                        Me.ComboAtividadeCorrentista.Dispose()
                        Me.ComboAtividadeCorrentista = Me.ComboBelvebex.DropDownFiscAtividadeMunicipal(Sessao, BelvebexConecta.Default.MeuEstilo, Convert.ToInt32(Me.CbCidade.SelectedValue), Me)
                        Me.c1TDBGridAtividadesMunicipais.Columns("atividade").DropDown = Me.ComboAtividadeCorrentista
                        ' Translate makes the grid show the drop-down's display text in place of
                        ' the stored code.
                        Me.c1TDBGridAtividadesMunicipais.Columns("atividade").ValueItems.Translate = True
                        Me.c1TDBGridAtividadesMunicipais.Splits(0).DisplayColumns("atividade").ButtonAlways = True
                        Me.adapterAtividadesMunicipais.SelectCommand.Parameters(":correntista").Value = codigoSelecionado
                        Me.adapterAtividadesMunicipais.Fill(Me.ds, "sist_correntista_atividade")
                        Me.adapterVeiculosFornecedor.SelectCommand.Parameters(":fornecedor").Value = codigoSelecionado
                        Me.adapterVeiculosFornecedor.Fill(Me.ds, "cpag_fornecedor_veiculo")
                    ElseIf codigoPrograma = 4 Then 'contador
                        Me.adapterContador.SelectCommand.Parameters(":codigo").Value = codigoSelecionado
                        Me.adapterContador.Fill(Me.ds, "cont_contabilista")
                        ' The same existence test as for suppliers, based on ContCodigo.
                        If Me.ContCodigo.Text.Length >= 1 Then
                            Me.painelDadosBasicos.Enabled = True
                            Me.painelOutrasInformacoes.Enabled = True
                            Me.PainelContador.Enabled = True
                            Me.painelInsereContabilista.Enabled = False
                        Else
                            Me.painelDadosBasicos.Enabled = False
                            Me.painelOutrasInformacoes.Enabled = False
                            Me.PainelContador.Enabled = False
                            Me.painelInsereContabilista.Enabled = True
                        End If
                    ElseIf codigoPrograma = 233 Then 'representante
                        Me.adapterRepresentante.SelectCommand.Parameters(":codigo").Value = codigoSelecionado
                        Me.adapterRepresentante.Fill(Me.ds, "coml_repres")
                        ' The same existence test, based on ReprCodigo; the region grid is loaded
                        ' in both cases.
                        If Me.ReprCodigo.Text.Length >= 1 Then
                            Me.painelDadosBasicos.Enabled = True
                            Me.painelOutrasInformacoes.Enabled = True
                            Me.painelRepresentante.Enabled = True
                            Me.painelRepresRegiao.Enabled = True
                            Me.painelInsereRepresentante.Enabled = False
                        Else
                            Me.painelDadosBasicos.Enabled = False
                            Me.painelOutrasInformacoes.Enabled = False
                            Me.painelRepresentante.Enabled = False
                            Me.painelRepresRegiao.Enabled = False
                            Me.painelInsereRepresentante.Enabled = True
                        End If

                        Me.adapterRegiaoRepresentante.SelectCommand.Parameters(":repres").Value = codigoSelecionado
                        Me.adapterRegiaoRepresentante.Fill(Me.ds, "coml_repres_regiao")
                    End If
                Catch v_exception As Exception
                    ' A load failure is shown, and codigoSelecionado is still emptied below.
                    MessageBox.Show(v_exception.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                codigoSelecionado = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits in-progress cell edits in the three grids into ds; Gravar calls it before any
    ''' adapter writes.
    ''' </summary>
    Private Sub AtualizarGrade()
        Me.c1TDBGridAtividadesMunicipais.UpdateData()
        Me.c1TDBGridVeiculosFornecedor.UpdateData()
        Me.c1TDBGridRegioesRepresentante.UpdateData()
    End Sub
#End Region

#Region "Eventos"
    ' Set by VerificaGravacao when saving on close is refused or fails, so FormClosing keeps the form open.
    Private cancelaFechamento As Boolean

    ''' <summary>
    ''' Pending changes are checked before the DataSet is disposed. The designer attaches this
    ''' handler, so it runs once per close.
    ''' </summary>
    Private Sub FormCorrentista_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Reset on every close attempt, so a refusal on an earlier attempt does not block this
        ' one.
        cancelaFechamento = False
        VerificaGravacao()
        If cancelaFechamento Then
            e.Cancel = True
            Exit Sub
        End If
        ' ds is disposed only when the close goes ahead.
        Me.ds.Dispose()
    End Sub

    ''' <summary>
    ''' Pending changes are checked before ConsultaCorrentista clears ds and loads the chosen
    ''' record.
    ''' </summary>
    Private Sub ComboConsultaCorrentista_RowChange(ByVal sender As Object, ByVal e As System.EventArgs)
        VerificaGravacao()
        ConsultaCorrentista()
    End Sub

    Private Sub c1TDBGridPesquisa_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The form reloads only when the grid's code differs from codigoSelecionado. Any error
            ' in reading or loading is ignored.
            If codigoSelecionado <> Me.c1TDBGridPesquisa(Me.c1TDBGridPesquisa.Row, 0).ToString Then
                VerificaGravacao()
                Me.ConsultaCorrentista()
            End If
        Catch
        End Try
    End Sub

    Private Sub c1TDBGridPesquisa_Filter(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Emptying codigoSelecionado makes ConsultaCorrentista take the code from the filtered
            ' grid's current row.
            Me.codigoSelecionado = ""
            Me.VerificaGravacao()
            ConsultaCorrentista()
        Catch
        End Try
    End Sub


#Region "Navegação"

    ''' <summary>
    ''' VerificaGravacao runs first, and the move happens only when no validation error remains, so
    ''' a record with errors keeps the user on it.
    ''' </summary>
    Private Sub BtProximo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtProximo.Click
        VerificaGravacao()
        If ValidaErros() = False Then
            Me.NavConsultaCorrentista.Position = Me.NavConsultaCorrentista.Position + 1
        End If
    End Sub

    ''' <summary>
    ''' The same check as BtProximo, then jumps to position 0.
    ''' </summary>
    Private Sub BtPrimeiro_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtPrimeiro.Click
        VerificaGravacao()
        If Not ValidaErros() Then
            Me.NavConsultaCorrentista.Position = 0
        End If
    End Sub

    ''' <summary>
    ''' The same check as BtProximo, then moves back one position.
    ''' </summary>
    Private Sub BtAnterior_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtAnterior.Click
        VerificaGravacao()
        If ValidaErros() = False Then
            Me.NavConsultaCorrentista.Position = Me.NavConsultaCorrentista.Position - 1
        End If
    End Sub

    Private Sub BtUltimo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtUltimo.Click
        VerificaGravacao()
        If ValidaErros() = False Then
            ' Count - 1 is the last index; with 5 records Position becomes 4.
            Me.NavConsultaCorrentista.Position = Me.NavConsultaCorrentista.CurrencyManager.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' Starts a new correntista row and, for the current program code, a new program-specific row.
    ''' It fills defaults and audit fields and enables the matching panels. Nothing is written until
    ''' Gravar, which assigns codes that are still empty.
    ''' </summary>
    Private Sub BtInserir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtInserir.Click

        VerificaGravacao()

        ' AddNew must come before the text assignments below, so the bound controls write into the
        ' new row and not into the record shown before.
        Me.cm.AddNew()

        Me.CorrLogin.Text = BelvebexConecta.Default.CodigoUsuario.ToString
        Me.CorrUsuarioCadastro.Text = BelvebexConecta.Default.CodigoUsuario.ToString
        Me.CorrBloqueado.Text = "N"
        Me.CorrDataCadastro.Text = Date.Now.ToString
        Me.CorrUltimaAlteracao.Text = Date.Now.ToString
        Me.CorrCadastradoPor.Text = Classe.DBNomeUsuario(Convert.ToDecimal(BelvebexConecta.Default.CodigoUsuario))
        Me.CorrUsuarioAlteracao.Text = Classe.DBNomeUsuario(Convert.ToDecimal(BelvebexConecta.Default.CodigoUsuario))

        If codigoPrograma = 247 Then
            Me.painelDadosBasicos.Enabled = True
            Me.painelOutrasInformacoes.Enabled = True
            Me.painelClassificacaoFornecedor.Enabled = True
            Me.PainelVeiculosTransportador.Enabled = True
            Me.GuiaVeiculosTransportador.TabVisible = True
            ' The supplier row is added after the correntista row; Gravar copies CorrCodigo into
            ' FornCodigo when it is blank.
            Me.cmFornecedor.AddNew()
            Me.cbFornAtivo.SelectedValue = "S"
            Me.CbFornVeiculoProprio.SelectedValue = "N"
        ElseIf codigoPrograma = 4 Then
            Me.painelDadosBasicos.Enabled = True
            Me.painelOutrasInformacoes.Enabled = True
            Me.cmContador.AddNew()
            Me.CbContAtivo.SelectedValue = "S"
            Me.PainelContador.Enabled = True
            Me.painelInsereContabilista.Enabled = False
        ElseIf codigoPrograma = 233 Then
            Me.painelDadosBasicos.Enabled = True
            Me.painelOutrasInformacoes.Enabled = True
            Me.painelRepresentante.Enabled = True
            Me.painelInsereRepresentante.Enabled = False
            Me.cmRepresentante.AddNew()
            Me.CbReprAtivo.SelectedValue = "S"
            ' The numeric representative fields start at 0.00 in the new row.
            Me.ReprComissao.Text = "0.00"
            Me.ReprComissaoFaturamento.Text = "0.00"
            Me.ReprComissaoFixa.Text = "0.00"
            Me.ReprComissaoLiquidacao.Text = "0.00"
            Me.ReprComissaoReduzida.Text = "0.00"
            Me.ReprCotaVenda.Text = "0.00"
            Me.ReprLogin.Text = BelvebexConecta.Default.CodigoUsuario
            Me.cbFerias.SelectedValue = "N"
        End If

        ' Shows the basic-data tab and puts the cursor in the CPF/CNPJ field.
        Me.TabelaGuias.SelectedTab = Me.GuiaDadosBasicos
        Me.CorrCpfCnpj.Focus()
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Disposes the form once it has closed; FormClosing has already disposed ds.
    ''' </summary>
    Private Sub FormCorrentista_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub FormCorrentista_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim p_form As Form = CType(sender, Form)
        ' KeyCode 13 is Enter. Focus moves forward to the next control, including those with
        ' TabStop off, and wraps past the last one.
        If (e.KeyCode = 13) Then 'enter
            Me.SelectNextControl(p_form.ActiveControl, True, False, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Setting the supplier inactive stamps FornInativadoEm with the current time. Setting it
    ''' active clears that text and sets baixa in the current cpag_fornecedor row to null. If
    ''' anything fails, for example a null SelectedValue, the combo is forced back to S.
    ''' </summary>
    Private Sub cbFornAtivo_Close(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.cbFornAtivo.SelectedValue.ToString = "N" Then
                Me.FornInativadoEm.Text = Date.Now.ToString
                Me.cbFornAtivo.SelectedValue = "N"
            Else
                Me.FornInativadoEm.Text = ""
                ' The row is found by the BindingContext position for cpag_fornecedor, the same
                ' position the bound controls show.
                Me.ds.Tables("cpag_fornecedor").Rows(Me.BindingContext(ds, "cpag_fornecedor").Position)("baixa") = DBNull.Value
                Me.cbFornAtivo.SelectedValue = "S"
            End If
        Catch
            Me.cbFornAtivo.SelectedValue = "S"
        End Try
    End Sub

    ''' <summary>
    ''' Adds a supplier record to a correntista already on screen; its code is filled from
    ''' CorrCodigo when Gravar runs.
    ''' </summary>
    Private Sub BtInserirFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.cmFornecedor.AddNew()
        Me.painelClassificacaoFornecedor.Enabled = True
        Me.PainelVeiculosTransportador.Enabled = True
        Me.PainelInsereFornecedor.Enabled = False
        Me.GuiaVeiculosTransportador.TabVisible = True
        Me.cbFornAtivo.SelectedValue = "S"
        Me.CbFornVeiculoProprio.SelectedValue = "N"
    End Sub

    ''' <summary>
    ''' Adds an accountant record to the current correntista; Gravar fills ContCodigo from
    ''' CorrCodigo if blank.
    ''' </summary>
    Private Sub BtInserirContabilista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.cmContador.AddNew()
        Me.PainelContador.Enabled = True
        Me.painelInsereContabilista.Enabled = False
        Me.CbContAtivo.SelectedValue = "S"
    End Sub

    ''' <summary>
    ''' Runs after the field loses focus and passes validation, so the error icon updates as the
    ''' user leaves it.
    ''' </summary>
    Private Sub CorrCpfCnpj_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        ValidaCPFCNPJ()
    End Sub

    ''' <summary>
    ''' Creates one ErrorProvider per validated field. ValidaErros, AnulaErros and the validators
    ''' use these fields, so this must run before any of them. AlwaysBlink keeps the icon blinking
    ''' while an error is set.
    ''' </summary>
    Private Sub declaraErros()
        ErrorProviderCPFCNPJ = New ErrorProvider
        ErrorProviderCPFCNPJ.SetIconAlignment(Me.CorrCpfCnpj, ErrorIconAlignment.MiddleRight)
        ErrorProviderCPFCNPJ.SetIconPadding(Me.CorrCpfCnpj, 2)
        ErrorProviderCPFCNPJ.BlinkStyle = ErrorBlinkStyle.AlwaysBlink

        ErrorProviderInscEstadual = New ErrorProvider
        ErrorProviderInscEstadual.SetIconAlignment(Me.CorrInscEstadual, ErrorIconAlignment.MiddleRight)
        ErrorProviderInscEstadual.SetIconPadding(Me.CorrInscEstadual, 2)
        ErrorProviderInscEstadual.BlinkStyle = ErrorBlinkStyle.AlwaysBlink

        ErrorProviderPIS = New ErrorProvider
        ErrorProviderPIS.SetIconAlignment(Me.FornNITINSSPIS, ErrorIconAlignment.MiddleRight)
        ErrorProviderPIS.SetIconPadding(Me.CorrInscEstadual, 2)
        ErrorProviderPIS.BlinkStyle = ErrorBlinkStyle.AlwaysBlink

    End Sub

    ''' <summary>
    ''' Checks the three providers in order and returns True at the first one holding a non-empty
    ''' message for its control. If none does, it returns outrosErros. GetError returns an empty
    ''' string when no error is set.
    ''' </summary>
    Private Function ValidaErros() As Boolean
        Dim p_erro As Boolean = False

        If ErrorProviderCPFCNPJ.GetError(Me.CorrCpfCnpj).ToString.Length >= 1 Then
            p_erro = True
            Return p_erro
        End If

        If ErrorProviderInscEstadual.GetError(Me.CorrInscEstadual).ToString.Length >= 1 Then
            p_erro = True
            Return p_erro
        End If

        If ErrorProviderPIS.GetError(Me.FornNITINSSPIS).ToString.Length >= 1 Then
            p_erro = True
            Return p_erro
        End If

        If p_erro = False Then
            p_erro = outrosErros
        End If

        Return p_erro
    End Function

    ''' <summary>
    ''' Called after a successful save to remove the error messages.
    ''' </summary>
    Private Sub AnulaErros()
        ErrorProviderCPFCNPJ.SetError(Me.CorrCpfCnpj, "")
        ErrorProviderInscEstadual.SetError(Me.CorrInscEstadual, "")
        ErrorProviderPIS.SetError(Me.CorrInscEstadual, "")
    End Sub

    ''' <summary>
    ''' Calls the stored procedure pkgBelvebex.p_valida_cpf_cnpj with empresa, filial, the document,
    ''' the correntista code and the state registration. It shows the returned message on the field
    ''' when p_erro comes back as S; any other value counts as valid.
    ''' </summary>
    Private Sub ValidaCPFCNPJ()

        Dim p_mensagem As String = ""
        Dim p_erro As String = "N"
        ' Cleared first, so a blank field, or a call that fails and returns early, leaves no error
        ' on the field.
        ErrorProviderCPFCNPJ.SetError(Me.CorrCpfCnpj, "")
        If Me.CorrCpfCnpj.Text.Length >= 1 Then
            Classe.Sessao = BelvebexConecta.Default.Sessao
            Dim cn As OracleConnection = Classe.ConexaoBanco()
            Dim cmd As OracleCommand = Classe.ConexaoComando("pkgBelvebex.p_valida_cpf_cnpj")

            cmd.Connection = cn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa
            cmd.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial
            cmd.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = Me.CorrCpfCnpj.Text
            cmd.Parameters.Add("p_codigo", OracleType.VarChar, 20).Value = Me.CorrCodigo.Text
            cmd.Parameters.Add("p_insc_estadual", OracleType.VarChar, 20).Value = Me.CorrInscEstadual.Text
            ' p_mensagem holds up to 4000 characters, and p_erro is a one-character flag read
            ' after the call.
            cmd.Parameters.Add("p_mensagem", OracleType.VarChar, 4000).Direction = ParameterDirection.Output
            cmd.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output

            Try
                cn.Open()
                cmd.ExecuteNonQuery()
                cn.Close()
                p_mensagem = cmd.Parameters("p_mensagem").Value.ToString
                p_erro = cmd.Parameters("p_erro").Value.ToString
            Catch v_exception As Exception
                ' On failure the command and connection are released and the exception is shown.
                ' The method returns with the field carrying no error, so ValidaErros will not
                ' block on it.
                cmd.Dispose()
                cn.Close()
                cn.Dispose()
                MessageBox.Show(v_exception.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            Finally
                cmd.Dispose()
            End Try
            If p_erro = "S" Then
                ErrorProviderCPFCNPJ.SetError(Me.CorrCpfCnpj, p_mensagem)
            Else
                ErrorProviderCPFCNPJ.SetError(Me.CorrCpfCnpj, "")
            End If
        Else
            ErrorProviderCPFCNPJ.SetError(Me.CorrCpfCnpj, "")
        End If

    End Sub

    Private Sub CorrInscEstadual_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        ValidaInscEstadual()
    End Sub

    ''' <summary>
    ''' Follows the same steps as ValidaCPFCNPJ but calls pkgBelvebex.p_valida_insc_estadual,
    ''' sending the state registration and the selected city as p_cidade. Only p_mensagem and p_erro
    ''' are read back.
    ''' </summary>
    Private Sub ValidaInscEstadual()

        Dim p_mensagem As String = ""
        Dim p_erro As String = "N"
        ErrorProviderInscEstadual.SetError(Me.CorrInscEstadual, "")
        If Me.CorrInscEstadual.Text.Length >= 1 Then
            Classe.Sessao = BelvebexConecta.Default.Sessao
            Dim cn As OracleConnection = Classe.ConexaoBanco()
            Dim cmd As OracleCommand = Classe.ConexaoComando("pkgBelvebex.p_valida_insc_estadual")

            cmd.Connection = cn
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa
            cmd.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial
            cmd.Parameters.Add("p_insc_estadual", OracleType.VarChar, 20).Value = Me.CorrInscEstadual.Text
            cmd.Parameters.Add("out_insc_estadual", OracleType.VarChar, 20).Direction = ParameterDirection.Output
            cmd.Parameters.Add("p_mensagem", OracleType.VarChar, 4000).Direction = ParameterDirection.Output
            cmd.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output
            ' With no city selected, the value sent is Nothing.
            cmd.Parameters.Add("p_cidade", OracleType.Number, 20).Value = Me.CbCidade.SelectedValue

            Try
                cn.Open()
                cmd.ExecuteNonQuery()
                cn.Close()
                p_mensagem = cmd.Parameters("p_mensagem").Value.ToString
                p_erro = cmd.Parameters("p_erro").Value.ToString
            Catch v_exception As Exception
                cmd.Dispose()
                cn.Close()
                cn.Dispose()
                MessageBox.Show(v_exception.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            Finally
                cmd.Dispose()
            End Try
            If p_erro = "S" Then
                ErrorProviderInscEstadual.SetError(Me.CorrInscEstadual, p_mensagem)
            Else
                ErrorProviderInscEstadual.SetError(Me.CorrInscEstadual, "")
            End If
        Else
            ErrorProviderInscEstadual.SetError(Me.CorrInscEstadual, "")
        End If
    End Sub

    ''' <summary>
    ''' Calls the database function f_cont_sequencia_contabil with the accounting parameter,
    ''' correntista name, the state sigla of the selected city and _tipoCorrentista, and returns its
    ''' result. It then reloads CbFornContaContabil. It returns an empty string when no city is
    ''' chosen or the call fails.
    ''' </summary>
    Private Function ContaContabil(ByVal p_parametro As Integer) As String
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Dim cn As OracleConnection = Classe.ConexaoBanco()
        Dim p_conta_contabil As String = ""
        Dim p_estado As String = ""
        Dim p_sql As String
        ' Without a city there is no state to send, so the user is told and an empty string is
        ' returned before any database call.
        If Me.CbCidade.SelectedValue Is Nothing OrElse Me.CbCidade.SelectedValue.ToString.Length = 0 Then
            MessageBox.Show("Favor informar a cidade do correntista")
            Me.CbCidade.Focus()
            Return p_conta_contabil
        End If
        ' Finds the upper-cased state sigla for the selected city code; single quotes in the code
        ' are doubled before concatenation.
        p_sql = "select upper(b.sigla) from sist_cidade a, sist_estado b " & _
                " where a.codigo = '" & Me.CbCidade.SelectedValue.ToString.Replace("'", "''") & "' and a.estado = b.codigo"
        p_estado = Classe.DBRetornaValor(p_sql)


        Dim cmd As OracleCommand = Classe.ConexaoComando("f_cont_sequencia_contabil")

        cmd.Connection = cn
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa
        cmd.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial
        cmd.Parameters.Add("p_parametro_contabil", OracleType.VarChar, 20).Value = p_parametro
        cmd.Parameters.Add("p_nome_correntista", OracleType.VarChar, 100).Value = Me.CorrNome.Text
        cmd.Parameters.Add("p_estado", OracleType.VarChar, 2).Value = p_estado
        cmd.Parameters.Add("p_tipo_correntista", OracleType.VarChar, 1).Value = Me._tipoCorrentista
        ' ReturnValue direction receives the function's result, read after the call.
        cmd.Parameters.Add("p_conta_contabil", OracleType.VarChar, 100).Direction = ParameterDirection.ReturnValue

        Try
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            p_conta_contabil = cmd.Parameters("p_conta_contabil").Value.ToString
        Catch v_exception As Exception
            cmd.Dispose()
            cn.Close()
            cn.Dispose()
            MessageBox.Show(v_exception.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmd.Dispose()
        End Try
        'now refresh combo
        Me.ComboBelvebex.ComboContaContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me.CbFornContaContabil)
        Return p_conta_contabil
    End Function

    ''' <summary>
    ''' Deletes the given account from cont_plano_contas for this empresa unless it equals the value
    ''' stored for this parameter in sist_parametro_item for this empresa and filial. An empty code
    ''' does nothing. Example: stored value A and code B mean B is deleted and the combo reloaded;
    ''' code A is kept.
    ''' </summary>
    Private Sub ExcluiContaContabilNaoUsada(ByVal p_conta_contabil As String, ByVal p_parametro As Integer)
        Dim v_conta_padrao As String = ""
        Dim v_comando As String
        Classe.Sessao = Me.Sessao
        If p_conta_contabil.Length >= 1 Then
            'verifica se a conta é a padrão
            v_conta_padrao = Classe.DBRetornaValor("Select valor from sist_parametro_item " & _
                                                    " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                                                    " and filial = " & BelvebexConecta.Default.CodigoFilial & _
                                                    " and campo = " & p_parametro.ToString)
            ' Equal codes mean the account is the configured value for this parameter, so it is
            ' kept and the combo is not reloaded.
            If v_conta_padrao <> p_conta_contabil Then
                v_comando = "delete from cont_plano_contas where empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                            " and codigo = '" & p_conta_contabil.Replace("'", "''") & "'"
                Classe.DBdml(v_comando)
                'se não for, então exclui
                'em seguida recarrega a combo
                Me.ComboBelvebex.ComboContaContabil(Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, Me.CbFornContaContabil)
            End If
        End If


    End Sub

End Class
