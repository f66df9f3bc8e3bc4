/*
 * Supplies Portuguese wording for Telerik's print preview, watermark, print settings,
 * scheduler-print and grid-print dialogs by overriding the single lookup those dialogs call with a
 * string identifier. One switch maps each listed PrintDialogStringId constant to a fixed literal
 * and returns it at once. Any identifier not listed falls through to the base provider, so keys
 * without a case keep the library's own text. The class holds no fields, so one instance can
 * answer every lookup from every dialog. Its strings appear only once an instance is set as the
 * active provider through PrintDialogsLocalizationProvider.CurrentProvider.
 */
using System.Windows.Forms;
using Telerik.WinControls.UI;

namespace Belvebex.UI.Translate
{
    /// <summary>
    /// Deriving from the Telerik provider means only the identifiers that need new wording have to
    /// be handled here. Every other identifier still resolves through the base class. With no
    /// access modifier the class is internal, so only this assembly can construct it.
    /// </summary>
    class PrintPreviewTranslate : PrintDialogsLocalizationProvider
    {
        /// <summary>
        /// The id is matched against PrintDialogStringId members, which serve as constant case
        /// labels in a string switch. A null or unknown id matches no case and ends at the base
        /// call, so this method does not throw for an identifier it does not know.
        /// </summary>
        public override string GetLocalizedString(string id)
        {
            // Every case ends in its own return, so no case falls through into the next and the
            // order of cases has no effect on the result. A new translation needs only one more
            // case with its own return, placed anywhere in the switch.
            switch (id)
            {
                // Preview window group: the window title, toolbar buttons, menus and strip names
                // shown around the page preview.
                case PrintDialogStringId.PreviewDialogTitle:
                    return "Visualização de Impressão";
                case PrintDialogStringId.PreviewDialogPrint:
                    return "Imprimir";
                // Uses the same wording as SettingDialogTitle further down, so the preview button
                // that opens the settings dialog matches that dialog's title.
                case PrintDialogStringId.PreviewDialogPrintSettings:
                    return "Propriedades da Impressão";
                case PrintDialogStringId.PreviewDialogWatermark:
                    return "Marca d'água";
                case PrintDialogStringId.PreviewDialogPreviousPage:
                    return "Pagina anterior";
                case PrintDialogStringId.PreviewDialogNextPage:
                    return "Próxima Pagina";
                // Zoom in and zoom out use a plus and a minus sign rather than words, which keeps
                // both toolbar buttons short. The plain zoom label below uses a full word.
                case PrintDialogStringId.PreviewDialogZoomIn:
                    return "Zoom +";
                case PrintDialogStringId.PreviewDialogZoomOut:
                    return "Zoom -";
                case PrintDialogStringId.PreviewDialogZoom:
                    return "Ampliar";
                case PrintDialogStringId.PreviewDialogAuto:
                    return "Automático";
                // The same literal is returned again for SchedulerSettingsLabelLayout, so both
                // layout labels read alike.
                case PrintDialogStringId.PreviewDialogLayout:
                    return "Projeto";
                case PrintDialogStringId.PreviewDialogFile:
                    return "Arquivo";
                case PrintDialogStringId.PreviewDialogView:
                    return "Vizualização";
                // The Tools menu and the tools strip name get the same text, so the menu and the
                // strip carry one label.
                case PrintDialogStringId.PreviewDialogTools:
                    return "Ferramentas";
                case PrintDialogStringId.PreviewDialogExit:
                    return "Sair";
                case PrintDialogStringId.PreviewDialogToolsStrip:
                    return "Ferramentas";
                case PrintDialogStringId.PreviewDialogNavigationStrip:
                    return "Navegação";

                // Watermark dialog                      
                case PrintDialogStringId.WatermarkDialogTitle:
                    return "Propriedades da marca d'água";
                case PrintDialogStringId.WatermarkDialogButtonOK:
                    return "Ok";
                case PrintDialogStringId.WatermarkDialogButtonCancel:
                    return "Cancelar";
                case PrintDialogStringId.WatermarkDialogLabelPreview:
                    return "Vizualizar";
                case PrintDialogStringId.WatermarkDialogButtonRemove:
                    return "Remover marca d'água";
                case PrintDialogStringId.WatermarkDialogLabelPosition:
                    return "Posição";
                case PrintDialogStringId.WatermarkDialogRadioInFront:
                    return "Frente";
                case PrintDialogStringId.WatermarkDialogRadioBehind:
                    return "Atrás";
                // The label and the two radio buttons that follow make up the page-range choice.
                // The first radio covers every page and the second picks listed pages.
                case PrintDialogStringId.WatermarkDialogLabelPageRange:
                    return "Intervalo de paginas";
                case PrintDialogStringId.WatermarkDialogRadioAll:
                    return "Todas as páginas";
                case PrintDialogStringId.WatermarkDialogRadioPages:
                    return "Páginas";
                // This literal is shown as a hint for the page-range box; it is not parsed here.
                // Editing it changes only the example the user sees, not the syntax the dialog
                // accepts.
                case PrintDialogStringId.WatermarkDialogLabelPagesDescription:
                    return "(1,3;5-12)";
                // The tab caption and the text label below both return the same word, so the tab
                // and the field inside it share one label.
                case PrintDialogStringId.WatermarkDialogTabText:
                    return "Texto";
                case PrintDialogStringId.WatermarkDialogTabPicture:
                    return "Imagem";
                case PrintDialogStringId.WatermarkDialogLabelText:
                    return "Texto";
                case PrintDialogStringId.WatermarkDialogWatermarkText:
                    return "Texto da Marca d'agua";
                case PrintDialogStringId.WatermarkDialogLabelHOffset:
                    return "Horizontal";
                case PrintDialogStringId.WatermarkDialogLabelVOffset:
                    return "Vertical";
                case PrintDialogStringId.WatermarkDialogLabelRotation:
                    return "Rotação";
                // The font, size, colour and opacity labels carry their trailing colon and space
                // inside the literal, because the dialog shows the returned string exactly as
                // given.
                case PrintDialogStringId.WatermarkDialogLabelFont:
                    return "Fonte: ";
                case PrintDialogStringId.WatermarkDialogLabelSize:
                    return "Tamanho: ";
                case PrintDialogStringId.WatermarkDialogLabelColor:
                    return "Cor: ";
                case PrintDialogStringId.WatermarkDialogLabelOpacity:
                    return "Opacidade: ";
                case PrintDialogStringId.WatermarkDialogLabelLoadImage:
                    return "Carregar Imagem:";
                case PrintDialogStringId.WatermarkDialogCheckboxTiling:
                    return "Cobretura";

                // Setting dialog     
                case PrintDialogStringId.SettingDialogTitle:
                    return "Propriedades da Impressão";
                case PrintDialogStringId.SettingDialogButtonPrint:
                    return "Imprimir";
                case PrintDialogStringId.SettingDialogButtonPreview:
                    return "Vizualizar";
                case PrintDialogStringId.SettingDialogButtonCancel:
                    return "Cancelar";
                case PrintDialogStringId.SettingDialogButtonOK:
                    return "Ok";
                case PrintDialogStringId.SettingDialogPageFormat:
                    return "Formato";
                case PrintDialogStringId.SettingDialogPagePaper:
                    return "Papel";
                // Header/footer tab name. The insert buttons below supply page number, current
                // date, current time and user name for header and footer text.
                case PrintDialogStringId.SettingDialogPageHeaderFooter:
                    return "Cabeçalho/Rodapé";
                case PrintDialogStringId.SettingDialogButtonPageNumber:
                    return "Número de Paginas";
                case PrintDialogStringId.SettingDialogButtonCurrentDate:
                    return "Data atual";
                case PrintDialogStringId.SettingDialogButtonCurrentTime:
                    return "Hora atual";
                case PrintDialogStringId.SettingDialogButtonUserName:
                    return "Nome do usuário";
                case PrintDialogStringId.SettingDialogButtonFont:
                    return "Fonte";
                case PrintDialogStringId.SettingDialogLabelHeader:
                    return "Cabeçalho";
                case PrintDialogStringId.SettingDialogLabelFooter:
                    return "Rodapé";
                case PrintDialogStringId.SettingDialogCheckboxReverse:
                    return "Inverter nas páginas pares";
                case PrintDialogStringId.SettingDialogLabelPage:
                    return "Pagina";
                case PrintDialogStringId.SettingDialogLabelType:
                    return "Tipo de Pagina";
                case PrintDialogStringId.SettingDialogLabelPageSource:
                    return "Tamanho da pagina";
                // The unit named in this label is display text only. Nothing here converts margin
                // values, so the text must stay in step with the unit the dialog really uses.
                case PrintDialogStringId.SettingDialogLabelMargins:
                    return "Margens (polegadas)";
                case PrintDialogStringId.SettingDialogLabelOrientation:
                    return "Orientação";
                case PrintDialogStringId.SettingDialogLabelTop:
                    return "Topo";
                // Returns the same word as SettingDialogLabelFooter above, so the bottom-margin
                // label and the footer label show identical text.
                case PrintDialogStringId.SettingDialogLabelBottom:
                    return "Rodapé";
                // Left and right margin labels are shortened and end in a colon, while top and
                // bottom are full words without one.
                case PrintDialogStringId.SettingDialogLabelLeft:
                    return "Esq.:";
                case PrintDialogStringId.SettingDialogLabelRight:
                    return "Dir.:";
                case PrintDialogStringId.SettingDialogRadioPortrait:
                    return "Retrato";
                case PrintDialogStringId.SettingDialogRadioLandscape:
                    return "Paisagem";

                 // Setting dialog scheduler section      
                case PrintDialogStringId.SchedulerSettingsLabelPrintStyle:
                    return "Estilo de impressão";
                case PrintDialogStringId.SchedulerSettingsDailyStyle:
                    return "Estilo Diário";
                case PrintDialogStringId.SchedulerSettingsWeeklyStyle:
                    return "Estilo Semanal";
                case PrintDialogStringId.SchedulerSettingsMonthlyStyle:
                    return "Estilo Mensal";
                case PrintDialogStringId.SchedulerSettingsDetailStyle:
                    return "Detlhes do Estilo";
                case PrintDialogStringId.SchedulerSettingsButtonWatermark:
                    return "Marca d'água";
                case PrintDialogStringId.SchedulerSettingsButtonFont:
                    return "Fonte";
                case PrintDialogStringId.SchedulerSettingsLabelPrintRange:
                    return "Intervalo de Impressão";
                case PrintDialogStringId.SchedulerSettingsLabelStyleSettings:
                    return "Ajustes de Estilo";
                case PrintDialogStringId.SchedulerSettingsLabelPrintSettings:
                    return "Propriedades de Impressão";
                case PrintDialogStringId.SchedulerSettingsLabelStartDate:
                    return "Data Inicial";
                case PrintDialogStringId.SchedulerSettingsLabelEndDate:
                    return "Data Final";
                case PrintDialogStringId.SchedulerSettingsLabelStartTime:
                    return "Horário Inicail";
                case PrintDialogStringId.SchedulerSettingsLabelEndTime:
                    return "Hórario Final";
                case PrintDialogStringId.SchedulerSettingsLabelDateFont:
                    return "Fonte da data do cabeçalho";
                case PrintDialogStringId.SchedulerSettingsLabelAppointmentFont:
                    return "Fonte de Citação";
                case PrintDialogStringId.SchedulerSettingsLabelLayout:
                    return "Projeto";
                // The three title options cover printing the page title and including date and
                // time in it; the two notes entries that follow offer a blank or a lined notes
                // area.
                case PrintDialogStringId.SchedulerSettingsPrintPageTitle:
                    return "Imprimir titulo da pagina";
                case PrintDialogStringId.SchedulerSettingsPrintCalendar:
                    return "Incluir a data no titulo";
                case PrintDialogStringId.SchedulerSettingsPrintTimezone:
                    return "Incluir horário ao titulo";
                case PrintDialogStringId.SchedulerSettingsPrintNotesBlank:
                    return "Notas (em branco)";
                case PrintDialogStringId.SchedulerSettingsPrintNotesLined:
                    return "Notas (alinhado)";
                case PrintDialogStringId.SchedulerSettingsNonworkingDays:
                    return "Incluir dias não trabalhados";
                case PrintDialogStringId.SchedulerSettingsExactlyOneMonth:
                    return "Imprimir no intervalo de um mês";
                case PrintDialogStringId.SchedulerSettingsLabelWeeksPerPage:
                    return "Imprimir uma pagina por semana";
                // The prompt ends in a colon because one of the day, month and week words returned
                // below completes it.
                case PrintDialogStringId.SchedulerSettingsNewPageEach:
                    return "Começar uma nova pagina á cada:";
                case PrintDialogStringId.SchedulerSettingsStringDay:
                    return "Dia";
                case PrintDialogStringId.SchedulerSettingsStringMonth:
                    return "Mês";
                case PrintDialogStringId.SchedulerSettingsStringWeek:
                    return "Semana";
                case PrintDialogStringId.SchedulerSettingsStringPage:
                    return "Pagina";
                case PrintDialogStringId.SchedulerSettingsStringPages:
                    return "Paginas";
                case PrintDialogStringId.SchedulerSettingsLabelGroupBy:
                    return "Agrupar por";
                // Grouping choices: none, by resource and by date, each with its own literal.
                case PrintDialogStringId.SchedulerSettingsGroupByNone:
                    return "Não agrupar";
                case PrintDialogStringId.SchedulerSettingsGroupByResource:
                    return "Assunto";
                case PrintDialogStringId.SchedulerSettingsGroupByDate:
                    return "Data";

                // Setting dialog gridview section    
                case PrintDialogStringId.GridSettingsLabelPreview:
                    return "Preview";
                case PrintDialogStringId.GridSettingsLabelStyleSettings:
                    return "Propriedades de estilo";
                case PrintDialogStringId.GridSettingsLabelFitMode:
                    return "Ajuste de página";
                case PrintDialogStringId.GridSettingsLabelHeaderCells:
                    return "Celulas do cabeçalho";
                case PrintDialogStringId.GridSettingsLabelGroupCells:
                    return "Agrupar Celulas";
                case PrintDialogStringId.GridSettingsLabelDateCells:
                    return "Dados da celulas";
                case PrintDialogStringId.GridSettingsLabelSummaryCells:
                    return "Resumo das celulas";
                case PrintDialogStringId.GridSettingsLabelBackground:
                    return "Fundo";
                case PrintDialogStringId.GridSettingsLabelBorderColor:
                    return "Cor da borda";
                // The remaining labels set grid print colours and spacing. The checkbox captions
                // that follow choose whether grouping, summaries, hidden rows and columns, and a
                // header on each page are printed.
                case PrintDialogStringId.GridSettingsLabelAlternatingRowColor:
                    return "Alternar cor das células";
                case PrintDialogStringId.GridSettingsLabelPadding:
                    return "Configurações de tamanho da pagina";
                case PrintDialogStringId.GridSettingsPrintGrouping:
                    return "Imprimir agrupado";
                case PrintDialogStringId.GridSettingsPrintSummaries:
                    return "Imprimir resumo";
                case PrintDialogStringId.GridSettingsPrintHiddenRows:
                    return "Imprimir linhas ocultas";
                case PrintDialogStringId.GridSettingsPrintHiddenColumns:
                    return "Imprimir colunas ocultas";
                case PrintDialogStringId.GridSettingsPrintHeader:
                    return "Imprimir um cabeçalho a cada pagina";
                case PrintDialogStringId.GridSettingsButtonWatermark:
                    return "Marca d'agua";
                case PrintDialogStringId.GridSettingsButtonFont:
                    return "Fonte";
                // Fit modes offered for the grid: fit to page width, no fitting, or no fitting
                // with the grid centred.
                case PrintDialogStringId.GridSettingsFitPageWidth:
                    return "Ajustar à largura da página";
                case PrintDialogStringId.GridSettingsNoFit:
                    return "Não ajustar";
                case PrintDialogStringId.GridSettingsNoFitCentered:
                    return "Centralizar";
                case PrintDialogStringId.GridSettingsLabelPrint:
                    return "Imprimir";
                // This settings-dialog button sits at the end of the switch; its position has no
                // effect because each case returns on its own.
                case PrintDialogStringId.SettingDialogButtonTotalPages:
                    return "Total de Paginas";
            }

            // Fallback for every identifier without a case above, so Telerik's default string is
            // shown in its place.
            return base.GetLocalizedString(id);
        }
    }
}
