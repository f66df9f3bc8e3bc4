/*
 * Supplies Portuguese display text for the print preview, watermark, print settings, scheduler
 * print and grid print dialogs by overriding the one lookup method of the dialogs' localization
 * provider. Each recognized id is answered from a fixed string inside a single switch. Any id that
 * no case names is handed back to the base provider, so the dialogs still get a string for ids
 * this class does not translate. There is no state, so the same id always yields the same text.
 */
using Telerik.WinControls.UI;

namespace Belvebex.UI.Translate
{
    /// <summary>
    /// Internal by default, since no access modifier is given, so only code in this assembly can
    /// create it; its only addition to the base class is the override below.
    /// </summary>
    class PrintPreviewTranslate : PrintDialogsLocalizationProvider
    {
        /// <summary>
        /// Returns the caption for one dialog element id. The switch compares id with each case
        /// label by exact, case-sensitive ordinal equality, so "previewdialogtitle" in lower case
        /// would match no case and would fall through to the base lookup.
        /// </summary>
        public override string GetLocalizedString(string id)
        {
            switch (id)
            {
                // Cases from here to PreviewDialogNavigationStrip cover the preview window itself:
                // its title, toolbar buttons, menus and strips. Two ids may share one text, as
                // PreviewDialogTools and PreviewDialogToolsStrip both return Ferramentas; C#
                // allows this, while a repeated case label would not compile.
                case "PreviewDialogTitle":
                    return "Visualização de Impressão";


                case "PreviewDialogPrint":
                    return "Imprimir";


                case "PreviewDialogPrintSettings":
                    return "Propriedades da Impressão";


                case "PreviewDialogWatermark":
                    // In a regular string literal the backslash-apostrophe escape is just an
                    // apostrophe, so the returned text contains a plain single quote; the escape
                    // has no other effect.
                    return "Marca d\'água";


                case "PreviewDialogPreviousPage":
                    return "Pagina anterior";


                case "PreviewDialogNextPage":
                    return "Próxima Pagina";


                case "PreviewDialogZoomIn":
                    return "Zoom +";


                case "PreviewDialogZoomOut":
                    return "Zoom -";


                case "PreviewDialogZoom":
                    return "Ampliar";


                case "PreviewDialogAuto":
                    return "Automático";


                case "PreviewDialogLayout":
                    return "Projeto";


                case "PreviewDialogFile":
                    return "Arquivo";


                case "PreviewDialogView":
                    return "Vizualização";


                case "PreviewDialogTools":
                    return "Ferramentas";


                case "PreviewDialogExit":
                    return "Sair";


                case "PreviewDialogToolsStrip":
                    return "Ferramentas";


                case "PreviewDialogNavigationStrip":
                    return "Navegação";


                // Watermark dialog captions start here and run to WatermarkDialogCheckboxTiling,
                // covering its buttons, front/behind position radios, page-range radios, text and
                // picture tabs and style labels.
                case "WatermarkDialogTitle":
                    return "Propriedades da marca d\'água";


                case "WatermarkDialogButtonOK":
                    return "Ok";


                case "WatermarkDialogButtonCancel":
                    return "Cancelar";


                case "WatermarkDialogLabelPreview":
                    return "Vizualizar";


                case "WatermarkDialogButtonRemove":
                    return "Remover marca d\'água";


                case "WatermarkDialogLabelPosition":
                    return "Posição";


                case "WatermarkDialogRadioInFront":
                    return "Frente";


                case "WatermarkDialogRadioBehind":
                    return "Atrás";


                case "WatermarkDialogLabelPageRange":
                    return "Intervalo de paginas";


                case "WatermarkDialogRadioAll":
                    return "Todas as páginas";


                case "WatermarkDialogRadioPages":
                    return "Páginas";

                case "WatermarkDialogLabelPagesDescription":
                    // This value is a sample of page-range input rather than a word, so it is
                    // returned exactly as written, with its parentheses, comma, semicolon and
                    // dash.
                    return "(1,3;5-12)";


                case "WatermarkDialogTabText":
                    return "Texto";


                case "WatermarkDialogTabPicture":
                    return "Imagem";


                case "WatermarkDialogLabelText":
                    return "Texto";


                case "WatermarkDialogWatermarkText":
                    return "Texto da Marca d\'agua";


                case "WatermarkDialogLabelHOffset":
                    return "Horizontal";


                case "WatermarkDialogLabelVOffset":
                    return "Vertical";


                case "WatermarkDialogLabelRotation":
                    return "Rotação";


                // The font, size, color and opacity labels carry their trailing colon and space in
                // the returned text itself, so the dialog shows them exactly as written here; the
                // load-image label below has a colon but no trailing space.
                case "WatermarkDialogLabelFont":
                    return "Fonte: ";


                case "WatermarkDialogLabelSize":
                    return "Tamanho: ";


                case "WatermarkDialogLabelColor":
                    return "Cor: ";


                case "WatermarkDialogLabelOpacity":
                    return "Opacidade: ";


                case "WatermarkDialogLabelLoadImage":
                    return "Carregar Imagem:";


                case "WatermarkDialogCheckboxTiling":
                    return "Cobretura";


                // Print settings dialog captions follow, through SettingDialogRadioLandscape: the
                // dialog buttons, the format, paper and header/footer pages, and the margin and
                // orientation controls.
                case "SettingDialogTitle":
                    return "Propriedades da Impressão";


                case "SettingDialogButtonPrint":
                    return "Imprimir";


                case "SettingDialogButtonPreview":
                    return "Vizualizar";


                case "SettingDialogButtonCancel":
                    return "Cancelar";


                case "SettingDialogButtonOK":
                    return "Ok";


                case "SettingDialogPageFormat":
                    return "Formato";


                case "SettingDialogPagePaper":
                    return "Papel";


                case "SettingDialogPageHeaderFooter":
                    return "Cabeçalho/Rodapé";


                case "SettingDialogButtonPageNumber":
                    return "Número de Paginas";


                case "SettingDialogButtonCurrentDate":
                    return "Data atual";


                case "SettingDialogButtonCurrentTime":
                    return "Hora atual";


                case "SettingDialogButtonUserName":
                    return "Nome do usuário";


                case "SettingDialogButtonFont":
                    return "Fonte";


                case "SettingDialogLabelHeader":
                    return "Cabeçalho";


                case "SettingDialogLabelFooter":
                    return "Rodapé";


                case "SettingDialogCheckboxReverse":
                    return "Inverter nas páginas pares";


                case "SettingDialogLabelPage":
                    return "Pagina";


                case "SettingDialogLabelType":
                    return "Tipo de Pagina";


                case "SettingDialogLabelPageSource":
                    return "Tamanho da pagina";


                case "SettingDialogLabelMargins":
                    // The unit named in this label is part of the caption only; nothing in this
                    // class reads or converts margin values.
                    return "Margens (polegadas)";


                case "SettingDialogLabelOrientation":
                    return "Orientação";


                case "SettingDialogLabelTop":
                    return "Topo";


                case "SettingDialogLabelBottom":
                    return "Rodapé";


                // The left and right margin labels are abbreviated and end with a colon, while the
                // top and bottom labels are full words without one.
                case "SettingDialogLabelLeft":
                    return "Esq.:";


                case "SettingDialogLabelRight":
                    return "Dir.:";


                case "SettingDialogRadioPortrait":
                    return "Retrato";


                case "SettingDialogRadioLandscape":
                    return "Paisagem";


                // Scheduler print settings start here and run to SchedulerSettingsGroupByDate:
                // print styles, print range, fonts, layout options, page-break units and grouping
                // choices.
                case "SchedulerSettingsLabelPrintStyle":
                    return "Estilo de impressão";


                case "SchedulerSettingsDailyStyle":
                    return "Estilo Diário";


                case "SchedulerSettingsWeeklyStyle":
                    return "Estilo Semanal";


                case "SchedulerSettingsMonthlyStyle":
                    return "Estilo Mensal";


                case "SchedulerSettingsDetailStyle":
                    return "Detlhes do Estilo";


                case "SchedulerSettingsButtonWatermark":
                    return "Marca d\'água";


                case "SchedulerSettingsButtonFont":
                    return "Fonte";


                case "SchedulerSettingsLabelPrintRange":
                    return "Intervalo de Impressão";


                case "SchedulerSettingsLabelStyleSettings":
                    return "Ajustes de Estilo";


                case "SchedulerSettingsLabelPrintSettings":
                    return "Propriedades de Impressão";


                case "SchedulerSettingsLabelStartDate":
                    return "Data Inicial";


                case "SchedulerSettingsLabelEndDate":
                    return "Data Final";


                case "SchedulerSettingsLabelStartTime":
                    return "Horário Inicail";


                case "SchedulerSettingsLabelEndTime":
                    return "Hórario Final";


                case "SchedulerSettingsLabelDateFont":
                    return "Fonte da data do cabeçalho";


                case "SchedulerSettingsLabelAppointmentFont":
                    return "Fonte de Citação";


                case "SchedulerSettingsLabelLayout":
                    return "Projeto";


                case "SchedulerSettingsPrintPageTitle":
                    return "Imprimir titulo da pagina";


                case "SchedulerSettingsPrintCalendar":
                    return "Incluir a data no titulo";


                case "SchedulerSettingsPrintTimezone":
                    return "Incluir horário ao titulo";


                case "SchedulerSettingsPrintNotesBlank":
                    return "Notas (em branco)";


                case "SchedulerSettingsPrintNotesLined":
                    return "Notas (alinhado)";


                case "SchedulerSettingsNonworkingDays":
                    return "Incluir dias não trabalhados";


                case "SchedulerSettingsExactlyOneMonth":
                    return "Imprimir no intervalo de um mês";


                case "SchedulerSettingsLabelWeeksPerPage":
                    return "Imprimir uma pagina por semana";


                case "SchedulerSettingsNewPageEach":
                    return "Começar uma nova pagina á cada:";


                // The unit words for day, month, week, page and pages are returned alone; any
                // number shown next to them is not produced by this method.
                case "SchedulerSettingsStringDay":
                    return "Dia";


                case "SchedulerSettingsStringMonth":
                    return "Mês";


                case "SchedulerSettingsStringWeek":
                    return "Semana";


                case "SchedulerSettingsStringPage":
                    return "Pagina";


                case "SchedulerSettingsStringPages":
                    return "Paginas";


                case "SchedulerSettingsLabelGroupBy":
                    return "Agrupar por";


                case "SchedulerSettingsGroupByNone":
                    return "Não agrupar";


                case "SchedulerSettingsGroupByResource":
                    return "Assunto";


                case "SchedulerSettingsGroupByDate":
                    return "Data";


                // Grid print settings run from here to GridSettingsLabelPrint. The preview label
                // keeps the English word Preview and is returned like any other entry.
                case "GridSettingsLabelPreview":
                    return "Preview";


                case "GridSettingsLabelStyleSettings":
                    return "Propriedades de estilo";


                case "GridSettingsLabelFitMode":
                    return "Ajuste de página";


                case "GridSettingsLabelHeaderCells":
                    return "Celulas do cabeçalho";


                case "GridSettingsLabelGroupCells":
                    return "Agrupar Celulas";


                case "GridSettingsLabelDateCells":
                    return "Dados da celulas";


                case "GridSettingsLabelSummaryCells":
                    return "Resumo das celulas";


                case "GridSettingsLabelBackground":
                    return "Fundo";


                case "GridSettingsLabelBorderColor":
                    return "Cor da borda";


                case "GridSettingsLabelAlternatingRowColor":
                    return "Alternar cor das células";


                case "GridSettingsLabelPadding":
                    return "Configurações de tamanho da pagina";


                case "GridSettingsPrintGrouping":
                    return "Imprimir agrupado";


                case "GridSettingsPrintSummaries":
                    return "Imprimir resumo";


                case "GridSettingsPrintHiddenRows":
                    return "Imprimir linhas ocultas";


                case "GridSettingsPrintHiddenColumns":
                    return "Imprimir colunas ocultas";


                case "GridSettingsPrintHeader":
                    return "Imprimir um cabeçalho a cada pagina";


                case "GridSettingsButtonWatermark":
                    return "Marca d\'agua";


                case "GridSettingsButtonFont":
                    return "Fonte";


                case "GridSettingsFitPageWidth":
                    return "Ajustar à largura da página";


                case "GridSettingsNoFit":
                    return "Não ajustar";


                case "GridSettingsNoFitCentered":
                    return "Centralizar";


                case "GridSettingsLabelPrint":
                    return "Imprimir";


                // This settings-dialog id sits after the grid group; case order has no effect on
                // which case matches, because every label is distinct.
                case "SettingDialogButtonTotalPages":
                    return "Total de Paginas";

                // Any id not listed above, and also a null id, which matches no string case,
                // reaches this default and is passed to the base implementation, so the caller
                // gets whatever the base provider returns for it.
                default:
                    return base.GetLocalizedString(id);
            }
        }
    }
}
