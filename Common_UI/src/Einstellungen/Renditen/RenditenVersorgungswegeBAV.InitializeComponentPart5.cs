/*
 * Sets up percentage editors for the PF and UK product-variant rows and a hidden red info button;
 * every editor gets its own Validated handler.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components;
using Common_UI.ApplicationImplementation;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;

namespace Common_UI.Einstellungen.Renditen
{
    #region RenditenVersorgungswegeBAV
    public partial class RenditenVersorgungswegeBAV : UIBasisControl
    {
        /// <summary>
        /// The Verwaltungskosten editors are capped at 30 and the Abschlusskosten editors at 15,
        /// while the Verteilung editors get no input mask and no percentage filter.
        /// </summary>
        private void InitializeComponentPart5()
        {
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter39 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter40 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter41 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter42 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter43 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter44 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter45 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance60 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter46 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter47 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter48 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter49 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter50 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter51 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance68 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter52 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter53 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter54 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance71 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance72 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter55 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter56 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance74 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter57 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance75 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance76 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter58 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance77 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter59 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance78 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter60 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter61 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter62 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance82 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter63 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance83 = new Infragistics.Win.Appearance();

            #region neAbschlusskostenPFProduktvariante2
            this.neAbschlusskostenPFProduktvariante2.AutoSize = false;
            this.neAbschlusskostenPFProduktvariante2.DataFilter = percentageDataFilter39;
            this.neAbschlusskostenPFProduktvariante2.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPFProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPFProduktvariante2.MaxValue = ((object)(15));
            this.neAbschlusskostenPFProduktvariante2.Name = "neAbschlusskostenPFProduktvariante2";
            this.neAbschlusskostenPFProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenPFProduktvariante2.PromptChar = ' ';
            this.neAbschlusskostenPFProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPFProduktvariante2.TabIndex = 7;
            this.neAbschlusskostenPFProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPFProduktvariante2.Validated += new System.EventHandler(this.neAbschlusskostenPFProduktvariante2_Validated);
            #endregion
            #region neVerteilungPFProduktvariante2
            appearance51.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungPFProduktvariante2.Appearance = appearance51;
            this.neVerteilungPFProduktvariante2.AutoSize = false;
            this.neVerteilungPFProduktvariante2.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPFProduktvariante2.Name = "neVerteilungPFProduktvariante2";
            this.neVerteilungPFProduktvariante2.PromptChar = ' ';
            this.neVerteilungPFProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPFProduktvariante2.TabIndex = 8;
            this.neVerteilungPFProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPFProduktvariante2.Validated += new System.EventHandler(this.neVerteilungPFProduktvariante2_Validated);
            #endregion
            #region neRenditePFProduktvariante3
            appearance52.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditePFProduktvariante3.Appearance = appearance52;
            this.neRenditePFProduktvariante3.AutoSize = false;
            this.neRenditePFProduktvariante3.DataFilter = percentageDataFilter40;
            this.neRenditePFProduktvariante3.Location = new System.Drawing.Point(207, 0);
            this.neRenditePFProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neRenditePFProduktvariante3.Name = "neRenditePFProduktvariante3";
            this.neRenditePFProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditePFProduktvariante3.PromptChar = ' ';
            this.neRenditePFProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neRenditePFProduktvariante3.TabIndex = 5;
            this.neRenditePFProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePFProduktvariante3.Validated += new System.EventHandler(this.neRenditePFProduktvariante3_Validated);
            #endregion
            #region neVerwaltungskostenPFProduktvariante3
            appearance53.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenPFProduktvariante3.Appearance = appearance53;
            this.neVerwaltungskostenPFProduktvariante3.AutoSize = false;
            this.neVerwaltungskostenPFProduktvariante3.DataFilter = percentageDataFilter41;
            this.neVerwaltungskostenPFProduktvariante3.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPFProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPFProduktvariante3.MaxValue = ((object)(30));
            this.neVerwaltungskostenPFProduktvariante3.Name = "neVerwaltungskostenPFProduktvariante3";
            this.neVerwaltungskostenPFProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenPFProduktvariante3.PromptChar = ' ';
            this.neVerwaltungskostenPFProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPFProduktvariante3.TabIndex = 6;
            this.neVerwaltungskostenPFProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPFProduktvariante3.Validated += new System.EventHandler(this.neVerwaltungskostenPFProduktvariante3_Validated);
            #endregion
            #region neAbschlusskostenPFProduktvariante3
            appearance54.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenPFProduktvariante3.Appearance = appearance54;
            this.neAbschlusskostenPFProduktvariante3.AutoSize = false;
            this.neAbschlusskostenPFProduktvariante3.DataFilter = percentageDataFilter42;
            this.neAbschlusskostenPFProduktvariante3.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPFProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPFProduktvariante3.MaxValue = ((object)(15));
            this.neAbschlusskostenPFProduktvariante3.Name = "neAbschlusskostenPFProduktvariante3";
            this.neAbschlusskostenPFProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenPFProduktvariante3.PromptChar = ' ';
            this.neAbschlusskostenPFProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPFProduktvariante3.TabIndex = 7;
            this.neAbschlusskostenPFProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPFProduktvariante3.Validated += new System.EventHandler(this.neAbschlusskostenPFProduktvariante3_Validated);
            #endregion
            #region neVerteilungPFProduktvariante3
            appearance55.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungPFProduktvariante3.Appearance = appearance55;
            this.neVerteilungPFProduktvariante3.AutoSize = false;
            this.neVerteilungPFProduktvariante3.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPFProduktvariante3.Name = "neVerteilungPFProduktvariante3";
            this.neVerteilungPFProduktvariante3.PromptChar = ' ';
            this.neVerteilungPFProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPFProduktvariante3.TabIndex = 8;
            this.neVerteilungPFProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPFProduktvariante3.Validated += new System.EventHandler(this.neVerteilungPFProduktvariante3_Validated);
            #endregion
            #region neRenditePFProduktvariante4
            appearance56.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditePFProduktvariante4.Appearance = appearance56;
            this.neRenditePFProduktvariante4.AutoSize = false;
            this.neRenditePFProduktvariante4.DataFilter = percentageDataFilter43;
            this.neRenditePFProduktvariante4.Location = new System.Drawing.Point(207, 0);
            this.neRenditePFProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neRenditePFProduktvariante4.Name = "neRenditePFProduktvariante4";
            this.neRenditePFProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditePFProduktvariante4.PromptChar = ' ';
            this.neRenditePFProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neRenditePFProduktvariante4.TabIndex = 5;
            this.neRenditePFProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePFProduktvariante4.Validated += new System.EventHandler(this.neRenditePFProduktvariante4_Validated);
            #endregion
            #region neVerwaltungskostenPFProduktvariante4
            appearance57.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenPFProduktvariante4.Appearance = appearance57;
            this.neVerwaltungskostenPFProduktvariante4.AutoSize = false;
            this.neVerwaltungskostenPFProduktvariante4.DataFilter = percentageDataFilter44;
            this.neVerwaltungskostenPFProduktvariante4.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPFProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPFProduktvariante4.MaxValue = ((object)(30));
            this.neVerwaltungskostenPFProduktvariante4.Name = "neVerwaltungskostenPFProduktvariante4";
            this.neVerwaltungskostenPFProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenPFProduktvariante4.PromptChar = ' ';
            this.neVerwaltungskostenPFProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPFProduktvariante4.TabIndex = 6;
            this.neVerwaltungskostenPFProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPFProduktvariante4.Validated += new System.EventHandler(this.neVerwaltungskostenPFProduktvariante4_Validated);
            #endregion
            #region neAbschlusskostenPFProduktvariante4
            appearance58.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenPFProduktvariante4.Appearance = appearance58;
            this.neAbschlusskostenPFProduktvariante4.AutoSize = false;
            this.neAbschlusskostenPFProduktvariante4.DataFilter = percentageDataFilter45;
            this.neAbschlusskostenPFProduktvariante4.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPFProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPFProduktvariante4.MaxValue = ((object)(15));
            this.neAbschlusskostenPFProduktvariante4.Name = "neAbschlusskostenPFProduktvariante4";
            this.neAbschlusskostenPFProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenPFProduktvariante4.PromptChar = ' ';
            this.neAbschlusskostenPFProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPFProduktvariante4.TabIndex = 7;
            this.neAbschlusskostenPFProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPFProduktvariante4.Validated += new System.EventHandler(this.neAbschlusskostenPFProduktvariante4_Validated);
            #endregion
            #region neVerteilungPFProduktvariante4
            appearance59.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungPFProduktvariante4.Appearance = appearance59;
            this.neVerteilungPFProduktvariante4.AutoSize = false;
            this.neVerteilungPFProduktvariante4.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPFProduktvariante4.Name = "neVerteilungPFProduktvariante4";
            this.neVerteilungPFProduktvariante4.PromptChar = ' ';
            this.neVerteilungPFProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPFProduktvariante4.TabIndex = 8;
            this.neVerteilungPFProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPFProduktvariante4.Validated += new System.EventHandler(this.neVerteilungPFProduktvariante4_Validated);
            #endregion
            #region neRenditePFProduktvariante5
            appearance60.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditePFProduktvariante5.Appearance = appearance60;
            this.neRenditePFProduktvariante5.AutoSize = false;
            this.neRenditePFProduktvariante5.DataFilter = percentageDataFilter46;
            this.neRenditePFProduktvariante5.Location = new System.Drawing.Point(207, 0);
            this.neRenditePFProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neRenditePFProduktvariante5.Name = "neRenditePFProduktvariante5";
            this.neRenditePFProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditePFProduktvariante5.PromptChar = ' ';
            this.neRenditePFProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neRenditePFProduktvariante5.TabIndex = 5;
            this.neRenditePFProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePFProduktvariante5.Validated += new System.EventHandler(this.neRenditePFProduktvariante5_Validated);
            #endregion
            #region neVerwaltungskostenPFProduktvariante5
            appearance61.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenPFProduktvariante5.Appearance = appearance61;
            this.neVerwaltungskostenPFProduktvariante5.AutoSize = false;
            this.neVerwaltungskostenPFProduktvariante5.DataFilter = percentageDataFilter47;
            this.neVerwaltungskostenPFProduktvariante5.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPFProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPFProduktvariante5.MaxValue = ((object)(30));
            this.neVerwaltungskostenPFProduktvariante5.Name = "neVerwaltungskostenPFProduktvariante5";
            this.neVerwaltungskostenPFProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenPFProduktvariante5.PromptChar = ' ';
            this.neVerwaltungskostenPFProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPFProduktvariante5.TabIndex = 6;
            this.neVerwaltungskostenPFProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPFProduktvariante5.Validated += new System.EventHandler(this.neVerwaltungskostenPFProduktvariante5_Validated);
            #endregion
            #region neAbschlusskostenPFProduktvariante5
            appearance62.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenPFProduktvariante5.Appearance = appearance62;
            this.neAbschlusskostenPFProduktvariante5.AutoSize = false;
            this.neAbschlusskostenPFProduktvariante5.DataFilter = percentageDataFilter48;
            this.neAbschlusskostenPFProduktvariante5.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPFProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPFProduktvariante5.MaxValue = ((object)(15));
            this.neAbschlusskostenPFProduktvariante5.Name = "neAbschlusskostenPFProduktvariante5";
            this.neAbschlusskostenPFProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenPFProduktvariante5.PromptChar = ' ';
            this.neAbschlusskostenPFProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPFProduktvariante5.TabIndex = 7;
            this.neAbschlusskostenPFProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPFProduktvariante5.Validated += new System.EventHandler(this.neAbschlusskostenPFProduktvariante5_Validated);
            #endregion
            #region neVerteilungPFProduktvariante5
            appearance63.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungPFProduktvariante5.Appearance = appearance63;
            this.neVerteilungPFProduktvariante5.AutoSize = false;
            this.neVerteilungPFProduktvariante5.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPFProduktvariante5.Name = "neVerteilungPFProduktvariante5";
            this.neVerteilungPFProduktvariante5.PromptChar = ' ';
            this.neVerteilungPFProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPFProduktvariante5.TabIndex = 8;
            this.neVerteilungPFProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPFProduktvariante5.Validated += new System.EventHandler(this.neVerteilungPFProduktvariante5_Validated);
            #endregion
            #region btnInfoUK
            appearance64.BackColor = System.Drawing.Color.Red;
            appearance64.ForeColor = System.Drawing.Color.Red;
            this.btnInfoUK.Appearance = appearance64;
            this.btnInfoUK.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoUK.ForeColor = System.Drawing.Color.Red;
            this.btnInfoUK.Location = new System.Drawing.Point(0, 0);
            this.btnInfoUK.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoUK.Name = "btnInfoUK";
            this.btnInfoUK.Size = new System.Drawing.Size(22, 22);
            this.btnInfoUK.TabIndex = 31;
            this.btnInfoUK.TabStop = false;
            this.btnInfoUK.Tag = "infoButton";
            this.btnInfoUK.Visible = false;
            this.btnInfoUK.Click += new System.EventHandler(this.btnInfoUK_Click);
            #endregion
            #region neRenditeUKProduktvariante1
            appearance65.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeUKProduktvariante1.Appearance = appearance65;
            this.neRenditeUKProduktvariante1.AutoSize = false;
            this.neRenditeUKProduktvariante1.DataFilter = percentageDataFilter49;
            this.neRenditeUKProduktvariante1.Location = new System.Drawing.Point(207, 0);
            this.neRenditeUKProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neRenditeUKProduktvariante1.Name = "neRenditeUKProduktvariante1";
            this.neRenditeUKProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeUKProduktvariante1.PromptChar = ' ';
            this.neRenditeUKProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neRenditeUKProduktvariante1.TabIndex = 1;
            this.neRenditeUKProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeUKProduktvariante1.Validated += new System.EventHandler(this.neRenditeUKProduktvariante1_Validated);
            #endregion
            #region neVerwaltungskostenUKProduktvariante1
            appearance66.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenUKProduktvariante1.Appearance = appearance66;
            this.neVerwaltungskostenUKProduktvariante1.AutoSize = false;
            this.neVerwaltungskostenUKProduktvariante1.DataFilter = percentageDataFilter50;
            this.neVerwaltungskostenUKProduktvariante1.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenUKProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenUKProduktvariante1.MaxValue = ((object)(30));
            this.neVerwaltungskostenUKProduktvariante1.Name = "neVerwaltungskostenUKProduktvariante1";
            this.neVerwaltungskostenUKProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenUKProduktvariante1.PromptChar = ' ';
            this.neVerwaltungskostenUKProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenUKProduktvariante1.TabIndex = 2;
            this.neVerwaltungskostenUKProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenUKProduktvariante1.Validated += new System.EventHandler(this.neVerwaltungskostenUKProduktvariante1_Validated);
            #endregion
            #region neAbschlusskostenUKProduktvariante1
            appearance67.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenUKProduktvariante1.Appearance = appearance67;
            this.neAbschlusskostenUKProduktvariante1.AutoSize = false;
            this.neAbschlusskostenUKProduktvariante1.DataFilter = percentageDataFilter51;
            this.neAbschlusskostenUKProduktvariante1.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenUKProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenUKProduktvariante1.MaxValue = ((object)(15));
            this.neAbschlusskostenUKProduktvariante1.Name = "neAbschlusskostenUKProduktvariante1";
            this.neAbschlusskostenUKProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenUKProduktvariante1.PromptChar = ' ';
            this.neAbschlusskostenUKProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenUKProduktvariante1.TabIndex = 3;
            this.neAbschlusskostenUKProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenUKProduktvariante1.Validated += new System.EventHandler(this.neAbschlusskostenUKProduktvariante1_Validated);
            #endregion
            #region neVerteilungUKProduktvariante1
            appearance68.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungUKProduktvariante1.Appearance = appearance68;
            this.neVerteilungUKProduktvariante1.AutoSize = false;
            this.neVerteilungUKProduktvariante1.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungUKProduktvariante1.Name = "neVerteilungUKProduktvariante1";
            this.neVerteilungUKProduktvariante1.PromptChar = ' ';
            this.neVerteilungUKProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungUKProduktvariante1.TabIndex = 4;
            this.neVerteilungUKProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungUKProduktvariante1.Validated += new System.EventHandler(this.neVerteilungUKProduktvariante1_Validated);
            #endregion
            #region neRenditeUKProduktvariante2
            appearance69.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeUKProduktvariante2.Appearance = appearance69;
            this.neRenditeUKProduktvariante2.AutoSize = false;
            this.neRenditeUKProduktvariante2.DataFilter = percentageDataFilter52;
            this.neRenditeUKProduktvariante2.Location = new System.Drawing.Point(207, 0);
            this.neRenditeUKProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neRenditeUKProduktvariante2.Name = "neRenditeUKProduktvariante2";
            this.neRenditeUKProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeUKProduktvariante2.PromptChar = ' ';
            this.neRenditeUKProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neRenditeUKProduktvariante2.TabIndex = 5;
            this.neRenditeUKProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeUKProduktvariante2.Validated += new System.EventHandler(this.neRenditeUKProduktvariante2_Validated);
            #endregion
            #region neVerwaltungskostenUKProduktvariante2
            appearance70.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenUKProduktvariante2.Appearance = appearance70;
            this.neVerwaltungskostenUKProduktvariante2.AutoSize = false;
            this.neVerwaltungskostenUKProduktvariante2.DataFilter = percentageDataFilter53;
            this.neVerwaltungskostenUKProduktvariante2.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenUKProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenUKProduktvariante2.MaxValue = ((object)(30));
            this.neVerwaltungskostenUKProduktvariante2.Name = "neVerwaltungskostenUKProduktvariante2";
            this.neVerwaltungskostenUKProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenUKProduktvariante2.PromptChar = ' ';
            this.neVerwaltungskostenUKProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenUKProduktvariante2.TabIndex = 6;
            this.neVerwaltungskostenUKProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenUKProduktvariante2.Validated += new System.EventHandler(this.neVerwaltungskostenUKProduktvariante2_Validated);
            #endregion
            #region neAbschlusskostenUKProduktvariante2
            appearance71.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenUKProduktvariante2.Appearance = appearance71;
            this.neAbschlusskostenUKProduktvariante2.AutoSize = false;
            this.neAbschlusskostenUKProduktvariante2.DataFilter = percentageDataFilter54;
            this.neAbschlusskostenUKProduktvariante2.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenUKProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenUKProduktvariante2.MaxValue = ((object)(15));
            this.neAbschlusskostenUKProduktvariante2.Name = "neAbschlusskostenUKProduktvariante2";
            this.neAbschlusskostenUKProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenUKProduktvariante2.PromptChar = ' ';
            this.neAbschlusskostenUKProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenUKProduktvariante2.TabIndex = 7;
            this.neAbschlusskostenUKProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenUKProduktvariante2.Validated += new System.EventHandler(this.neAbschlusskostenUKProduktvariante2_Validated);
            #endregion
            #region neVerteilungUKProduktvariante2
            appearance72.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungUKProduktvariante2.Appearance = appearance72;
            this.neVerteilungUKProduktvariante2.AutoSize = false;
            this.neVerteilungUKProduktvariante2.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungUKProduktvariante2.Name = "neVerteilungUKProduktvariante2";
            this.neVerteilungUKProduktvariante2.PromptChar = ' ';
            this.neVerteilungUKProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungUKProduktvariante2.TabIndex = 8;
            this.neVerteilungUKProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungUKProduktvariante2.Validated += new System.EventHandler(this.neVerteilungUKProduktvariante2_Validated);
            #endregion
            #region neRenditeUKProduktvariante3
            appearance73.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeUKProduktvariante3.Appearance = appearance73;
            this.neRenditeUKProduktvariante3.AutoSize = false;
            this.neRenditeUKProduktvariante3.DataFilter = percentageDataFilter55;
            this.neRenditeUKProduktvariante3.Location = new System.Drawing.Point(207, 0);
            this.neRenditeUKProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neRenditeUKProduktvariante3.Name = "neRenditeUKProduktvariante3";
            this.neRenditeUKProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeUKProduktvariante3.PromptChar = ' ';
            this.neRenditeUKProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neRenditeUKProduktvariante3.TabIndex = 5;
            this.neRenditeUKProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeUKProduktvariante3.Validated += new System.EventHandler(this.neRenditeUKProduktvariante3_Validated);
            #endregion
            #region neVerwaltungskostenUKProduktvariante3
            appearance74.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenUKProduktvariante3.Appearance = appearance74;
            this.neVerwaltungskostenUKProduktvariante3.AutoSize = false;
            this.neVerwaltungskostenUKProduktvariante3.DataFilter = percentageDataFilter56;
            this.neVerwaltungskostenUKProduktvariante3.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenUKProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenUKProduktvariante3.MaxValue = ((object)(30));
            this.neVerwaltungskostenUKProduktvariante3.Name = "neVerwaltungskostenUKProduktvariante3";
            this.neVerwaltungskostenUKProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenUKProduktvariante3.PromptChar = ' ';
            this.neVerwaltungskostenUKProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenUKProduktvariante3.TabIndex = 6;
            this.neVerwaltungskostenUKProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenUKProduktvariante3.Validated += new System.EventHandler(this.neVerwaltungskostenUKProduktvariante3_Validated);
            #endregion
            #region neAbschlusskostenUKProduktvariante3
            appearance75.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenUKProduktvariante3.Appearance = appearance75;
            this.neAbschlusskostenUKProduktvariante3.AutoSize = false;
            this.neAbschlusskostenUKProduktvariante3.DataFilter = percentageDataFilter57;
            this.neAbschlusskostenUKProduktvariante3.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenUKProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenUKProduktvariante3.MaxValue = ((object)(15));
            this.neAbschlusskostenUKProduktvariante3.Name = "neAbschlusskostenUKProduktvariante3";
            this.neAbschlusskostenUKProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenUKProduktvariante3.PromptChar = ' ';
            this.neAbschlusskostenUKProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenUKProduktvariante3.TabIndex = 7;
            this.neAbschlusskostenUKProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenUKProduktvariante3.Validated += new System.EventHandler(this.neAbschlusskostenUKProduktvariante3_Validated);
            #endregion
            #region neVerteilungUKProduktvariante3
            appearance76.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungUKProduktvariante3.Appearance = appearance76;
            this.neVerteilungUKProduktvariante3.AutoSize = false;
            this.neVerteilungUKProduktvariante3.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungUKProduktvariante3.Name = "neVerteilungUKProduktvariante3";
            this.neVerteilungUKProduktvariante3.PromptChar = ' ';
            this.neVerteilungUKProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungUKProduktvariante3.TabIndex = 8;
            this.neVerteilungUKProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungUKProduktvariante3.Validated += new System.EventHandler(this.neVerteilungUKProduktvariante3_Validated);
            #endregion
            #region neRenditeUKProduktvariante4
            appearance77.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeUKProduktvariante4.Appearance = appearance77;
            this.neRenditeUKProduktvariante4.AutoSize = false;
            this.neRenditeUKProduktvariante4.DataFilter = percentageDataFilter58;
            this.neRenditeUKProduktvariante4.Location = new System.Drawing.Point(207, 0);
            this.neRenditeUKProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neRenditeUKProduktvariante4.Name = "neRenditeUKProduktvariante4";
            this.neRenditeUKProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeUKProduktvariante4.PromptChar = ' ';
            this.neRenditeUKProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neRenditeUKProduktvariante4.TabIndex = 5;
            this.neRenditeUKProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeUKProduktvariante4.Validated += new System.EventHandler(this.neRenditeUKProduktvariante4_Validated);
            #endregion
            #region neVerwaltungskostenUKProduktvariante4
            appearance78.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenUKProduktvariante4.Appearance = appearance78;
            this.neVerwaltungskostenUKProduktvariante4.AutoSize = false;
            this.neVerwaltungskostenUKProduktvariante4.DataFilter = percentageDataFilter59;
            this.neVerwaltungskostenUKProduktvariante4.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenUKProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenUKProduktvariante4.MaxValue = ((object)(30));
            this.neVerwaltungskostenUKProduktvariante4.Name = "neVerwaltungskostenUKProduktvariante4";
            this.neVerwaltungskostenUKProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenUKProduktvariante4.PromptChar = ' ';
            this.neVerwaltungskostenUKProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenUKProduktvariante4.TabIndex = 6;
            this.neVerwaltungskostenUKProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenUKProduktvariante4.Validated += new System.EventHandler(this.neVerwaltungskostenUKProduktvariante4_Validated);
            #endregion
            #region neAbschlusskostenUKProduktvariante4
            appearance79.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenUKProduktvariante4.Appearance = appearance79;
            this.neAbschlusskostenUKProduktvariante4.AutoSize = false;
            this.neAbschlusskostenUKProduktvariante4.DataFilter = percentageDataFilter60;
            this.neAbschlusskostenUKProduktvariante4.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenUKProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenUKProduktvariante4.MaxValue = ((object)(15));
            this.neAbschlusskostenUKProduktvariante4.Name = "neAbschlusskostenUKProduktvariante4";
            this.neAbschlusskostenUKProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenUKProduktvariante4.PromptChar = ' ';
            this.neAbschlusskostenUKProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenUKProduktvariante4.TabIndex = 7;
            this.neAbschlusskostenUKProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenUKProduktvariante4.Validated += new System.EventHandler(this.neAbschlusskostenUKProduktvariante4_Validated);
            #endregion
            #region neVerteilungUKProduktvariante4
            appearance80.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungUKProduktvariante4.Appearance = appearance80;
            this.neVerteilungUKProduktvariante4.AutoSize = false;
            this.neVerteilungUKProduktvariante4.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungUKProduktvariante4.Name = "neVerteilungUKProduktvariante4";
            this.neVerteilungUKProduktvariante4.PromptChar = ' ';
            this.neVerteilungUKProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungUKProduktvariante4.TabIndex = 8;
            this.neVerteilungUKProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungUKProduktvariante4.Validated += new System.EventHandler(this.neVerteilungUKProduktvariante4_Validated);
            #endregion
            #region neRenditeUKProduktvariante5
            appearance81.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeUKProduktvariante5.Appearance = appearance81;
            this.neRenditeUKProduktvariante5.AutoSize = false;
            this.neRenditeUKProduktvariante5.DataFilter = percentageDataFilter61;
            this.neRenditeUKProduktvariante5.Location = new System.Drawing.Point(207, 0);
            this.neRenditeUKProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neRenditeUKProduktvariante5.Name = "neRenditeUKProduktvariante5";
            this.neRenditeUKProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeUKProduktvariante5.PromptChar = ' ';
            this.neRenditeUKProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neRenditeUKProduktvariante5.TabIndex = 5;
            this.neRenditeUKProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeUKProduktvariante5.Validated += new System.EventHandler(this.neRenditeUKProduktvariante5_Validated);
            #endregion
            #region neVerwaltungskostenUKProduktvariante5
            appearance82.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenUKProduktvariante5.Appearance = appearance82;
            this.neVerwaltungskostenUKProduktvariante5.AutoSize = false;
            this.neVerwaltungskostenUKProduktvariante5.DataFilter = percentageDataFilter62;
            this.neVerwaltungskostenUKProduktvariante5.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenUKProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenUKProduktvariante5.MaxValue = ((object)(30));
            this.neVerwaltungskostenUKProduktvariante5.Name = "neVerwaltungskostenUKProduktvariante5";
            this.neVerwaltungskostenUKProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenUKProduktvariante5.PromptChar = ' ';
            this.neVerwaltungskostenUKProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenUKProduktvariante5.TabIndex = 6;
            this.neVerwaltungskostenUKProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenUKProduktvariante5.Validated += new System.EventHandler(this.neVerwaltungskostenUKProduktvariante5_Validated);
            #endregion
            #region neAbschlusskostenUKProduktvariante5
            appearance83.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenUKProduktvariante5.Appearance = appearance83;
            this.neAbschlusskostenUKProduktvariante5.AutoSize = false;
            this.neAbschlusskostenUKProduktvariante5.DataFilter = percentageDataFilter63;
            this.neAbschlusskostenUKProduktvariante5.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenUKProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenUKProduktvariante5.MaxValue = ((object)(15));
            this.neAbschlusskostenUKProduktvariante5.Name = "neAbschlusskostenUKProduktvariante5";
            this.neAbschlusskostenUKProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenUKProduktvariante5.PromptChar = ' ';
            this.neAbschlusskostenUKProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenUKProduktvariante5.TabIndex = 7;
            this.neAbschlusskostenUKProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenUKProduktvariante5.Validated += new System.EventHandler(this.neAbschlusskostenUKProduktvariante5_Validated);
            #endregion
        }
    }
    #endregion
}
