/*
 * Edits one insurance contract in a form built in code. setVersicherung must run before the form
 * is shown, because it stores the contract and fills every control from it. On OK outside delete
 * mode, the entries are written back into that same contract object, which getVersicherung then
 * returns. In delete mode, and on cancel, the contract keeps its values. addZeile stacks a label
 * and an input per row and advances a running y offset, which also sets the button positions and
 * the window height.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Basisdaten.PersonenSachVersicherungen;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Enter, change or delete one personal or property insurance contract. The contract takes the
    /// entries only on OK; in delete mode the entries are shown read-only and OK confirms the
    /// deletion.
    /// </summary>
    public class PersonenSachVersicherungenDetail : UIDetailmasken
    {
        /// <summary>
        /// These are the fixed payment modes in the combo box. The first one is the default when
        /// the contract has none.
        /// </summary>
        private static readonly string[] Zahlungsweisen = { "monatlich", "vierteljährlich", "halbjährlich", "jährlich", "einmalig" };

        private Versicherung versicherung;

        private UltraComboEditor cbZuordnung;
        private UltraComboEditor cbVersicherungsart;
        private UltraTextEditor txtGesellschaft;
        private UltraDateTimeEditor dtVertragsende;
        private UltraComboEditor cbZahlungsweise;
        private CurrencyInput neBeitrag;
        private UltraTextEditor txtLeistungen;
        private UltraTextEditor txtBemerkungen;

        public PersonenSachVersicherungenDetail(UIDialogMode dialogMode)
            : base(dialogMode)
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        public void setVersicherung(Versicherung value)
        {
            versicherung = value;
            fillGUI();
        }

        public Versicherung getVersicherung()
        {
            return versicherung;
        }

        private void fillGUI()
        {
            IListJN<KeyValuePairJN<Enum, string>> zuordnung = new ListJN<KeyValuePairJN<Enum, string>>();
            zuordnung.add(new KeyValuePairJN<Enum, string>(VIPA.VI, EnumTextPairProvider.getEnumTextPair(VIPA.VI).getText()));
            // The partner entry is offered only for a married customer. Without a customer, only
            // VI can be chosen.
            if (Kunde != null && Kunde.isVerheiratet())
            {
                zuordnung.add(new KeyValuePairJN<Enum, string>(VIPA.PA, EnumTextPairProvider.getEnumTextPair(VIPA.PA).getText()));
            }
            cbZuordnung.DisplayMember = "Value";
            cbZuordnung.ValueMember = "Key";
            cbZuordnung.DataSource = zuordnung;
            // A contract without an assignment shows VI.
            cbZuordnung.Value = versicherung.getVipa() ?? VIPA.VI;

            cbVersicherungsart.DisplayMember = "Value";
            cbVersicherungsart.ValueMember = "Key";
            // The offered types come from EnumHelper and depend on the contract's
            // getAuswahlPersonenSachVers value.
            cbVersicherungsart.DataSource = EnumHelper.getPersonenSachVersTypeValues(versicherung.getAuswahlPersonenSachVers());
            cbVersicherungsart.Value = versicherung.getVersicherungsArt();

            txtGesellschaft.Text = versicherung.getGesellschaft();
            dtVertragsende.Value = versicherung.getVertragsende().getDateTime();
            // The payment mode is kept as plain text. A null value shows "monatlich", the first
            // entry.
            cbZahlungsweise.Text = versicherung.getZahlungsweise() ?? Zahlungsweisen[0];
            neBeitrag.Value = versicherung.getBeitragGemZahlungsweise();
            txtLeistungen.Text = versicherung.getVersicherungsleistungen();
            txtBemerkungen.Text = versicherung.getBemerkungen();

            // Delete mode disables or locks every input, so the entries can only be viewed and OK
            // becomes the delete button.
            bool readOnly = DialogMode == UIDialogMode.DELETE;
            cbZuordnung.Enabled = !readOnly;
            cbVersicherungsart.Enabled = !readOnly;
            txtGesellschaft.ReadOnly = readOnly;
            dtVertragsende.Enabled = !readOnly;
            cbZahlungsweise.Enabled = !readOnly;
            neBeitrag.ReadOnly = readOnly;
            txtLeistungen.ReadOnly = readOnly;
            txtBemerkungen.ReadOnly = readOnly;
            btnOk.Text = readOnly ? "Löschen" : "OK";
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // In delete mode nothing is written back. OK only reports the deletion through
            // DialogResult.
            if (DialogMode != UIDialogMode.DELETE)
            {
                // Only the insurance type is checked. When it is empty, a notice appears, the
                // dialog stays open and the contract is not touched.
                if (cbVersicherungsart.Value == null)
                {
                    new CustomMessageBox("Bitte wählen Sie eine Versicherungsart aus.", "Hinweis").ShowDialog(this);
                    return;
                }
                versicherung.setVipa((VIPA)cbZuordnung.Value);
                versicherung.setVersicherungsArt((PersonenSachVersType)cbVersicherungsart.Value);
                versicherung.setGesellschaft(txtGesellschaft.Text);
                DateTime ende = dtVertragsende.DateTime;
                // Only the calendar date is kept; the editor's time of day is dropped.
                versicherung.setVertragsende(new DateTimeJN(ende.Year, ende.Month, ende.Day));
                versicherung.setZahlungsweise(cbZahlungsweise.Text);
                versicherung.setBeitragGemZahlungsweise(neBeitrag.Value);
                versicherung.setVersicherungsleistungen(txtLeistungen.Text);
                versicherung.setBemerkungen(txtBemerkungen.Text);
            }
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void InitializeComponent()
        {
            cbZuordnung = new UltraComboEditor();
            cbVersicherungsart = new UltraComboEditor();
            txtGesellschaft = new UltraTextEditor();
            dtVertragsende = new UltraDateTimeEditor();
            cbZahlungsweise = new UltraComboEditor();
            neBeitrag = new CurrencyInput();
            txtLeistungen = new UltraTextEditor();
            txtBemerkungen = new UltraTextEditor();
            pnlHeader.SuspendLayout();
            SuspendLayout();
            lblTitel.Text = "Personen- und Sachversicherung";

            cbZuordnung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            cbVersicherungsart.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            foreach (string zahlungsweise in Zahlungsweisen)
            {
                cbZahlungsweise.Items.Add(zahlungsweise);
            }
            dtVertragsende.FormatString = "dd.MM.yyyy";
            txtLeistungen.Multiline = true;
            txtBemerkungen.Multiline = true;

            int y = 44;
            addZeile("Zuordnung", cbZuordnung, 22, ref y);
            addZeile("Versicherungsart", cbVersicherungsart, 22, ref y);
            addZeile("Gesellschaft", txtGesellschaft, 22, ref y);
            addZeile("Vertragsende", dtVertragsende, 22, ref y);
            addZeile("Zahlungsweise", cbZahlungsweise, 22, ref y);
            addZeile("Beitrag gemäß Zahlungsweise", neBeitrag, 22, ref y);
            addZeile("Versicherungsleistungen", txtLeistungen, 60, ref y);
            addZeile("Bemerkungen", txtBemerkungen, 60, ref y);

            btnOk.Location = new System.Drawing.Point(150, y + 8);
            btnOk.Click += btnOk_Click;
            btnAbbrechen.Location = new System.Drawing.Point(276, y + 8);
            btnAbbrechen.Click += btnAbbrechen_Click;
            ClientSize = new System.Drawing.Size(520, y + 42);
            Name = "PersonenSachVersicherungenDetail";
            Text = "Personen- und Sachversicherung";
            pnlHeader.ResumeLayout(false);
            ResumeLayout(false);
        }

        private void addZeile(string text, Control input, int height, ref int y)
        {
            UltraLabel label = new UltraLabel();
            label.Text = text;
            label.Location = new System.Drawing.Point(12, y + 3);
            label.Size = new System.Drawing.Size(190, 18);
            // Labels sit at x 12 and inputs at x 210, so every input lines up in one column
            // whatever the label length.
            input.Location = new System.Drawing.Point(210, y);
            input.Size = new System.Drawing.Size(295, height);
            Controls.Add(label);
            Controls.Add(input);
            // Rows are spaced by their height plus 6. Starting at 44, six single-line rows give 44
            // + 6 × 28 = 212, and two multi-line rows give 212 + 2 × 66 = 344. The buttons then
            // sit at 352 and the client height is 386.
            y += height + 6;
        }
    }
}
