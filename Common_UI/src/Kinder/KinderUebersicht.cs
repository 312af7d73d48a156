/*
 * Shows a customer's children in a grid with buttons to add, edit and delete them. Every action
 * works on the Kunde object that setData hands to setKunde. After a change, the action raises the
 * customer's data-changed event, may reset the default tax class, and rebuilds the grid through
 * DataUpdated. Edit and delete map a grid row's ListIndex straight to the same position in
 * Kunde.getKinder(), so rows must keep that list's order.
 */
using System;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using ResourceHelper = Common_Core.Util.ResourceHelper;

namespace Common_UI.Kinder
{
    public partial class KinderUebersicht : UIBasisControl
    {
        /// <summary>
        /// Passed to every EingabeNeuesKind dialog this control opens; it starts as true and
        /// changes only through setNameMandatory.
        /// </summary>
        protected bool mameMandatory = true;
        /// <summary>
        /// Re-entry guard for DataUpdated: it is true while the grid is rebuilt, so a nested call
        /// during the rebuild returns at once.
        /// </summary>
        protected bool updating;

        public KinderUebersicht()
        {
            InitializeComponent();
            // Button images load only when an application context exists; otherwise the buttons
            // show text only.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                btnNeu.Appearance.Image = ResourceHelper.getResourceImage("NeuerKunde.png");
                btnLoeschen.Appearance.Image = ResourceHelper.getResourceImage("Loeschen.png");
                btnBearbeiten.Appearance.Image = ResourceHelper.getResourceImage("Stift.png");
            }
        }

        public void setNameMandatory(bool nameIsMandatory)
        {
            mameMandatory = nameIsMandatory;
        }

        public void setData(Common_Core.Model.Kundendaten.Kunde kunde1)
        {
            // setKunde has to come first because DataUpdated reads the children from Kunde.
            setKunde(kunde1);
            DataUpdated();
        }

        protected void DataUpdated()
        {
            if (updating)
            {
                return;
            }
            updating = true;

            // Columns are first name, birth date in short "d" format, and the age at which
            // training ends; every row array below must use this order.
            IListJN<GridColumnDescription> liste = new ListJN<GridColumnDescription>();
            liste.add(new GridColumnDescription("Vorname", typeof (string),
                120, string.Empty, true, false,
                GridColumnDescription.TextAlignment.LEFT));
            liste.add(new GridColumnDescription("Geburtsdatum",
                typeof (DateTime), 85, "d", true, false,
                GridColumnDescription.TextAlignment.CENTER));
            liste.add(new GridColumnDescription("Ausbildungsende mit",
                typeof (int), 129, string.Empty, true, false,
                GridColumnDescription.TextAlignment.CENTER));

            IListJN<object[]> zeilen = new ListJN<object[]>();

            // Rows are added in list order, so a row's ListIndex equals the child's position in
            // getKinder; each child is cast to the concrete Kind type.
            foreach (Common_Base_Calc.Types.Personendaten.Interfaces.IKind kind in Kunde.getKinder())
            {
                Common_Core.Model.Personendaten.Kind kind1 = (Common_Core.Model.Personendaten.Kind) kind;
                zeilen.add(new object[]
                {
                    kind1.getVorname(), kind1.getGeburtsdatum().getDateTime(),
                    kind1.getAusbildungsEndeAlter()
                });
            }

            flexKinder.setData(liste, zeilen);

            flexKinder.DisplayLayout.Scrollbars = Scrollbars.Both;

            flexKinder.DisplayLayout.BorderStyle = UIElementBorderStyle.None;

            updating = false;
        }

        protected virtual void btnNeu_Click(object sender, EventArgs e)
        {
            var dlg =
                new EingabeNeuesKind(Kunde,
                    UIDialogMode.ADD, mameMandatory);
            DialogResult res = dlg.ShowDialog();

            if (res == DialogResult.OK)
            {
                Kunde.doDataChangedEvent();
                if (Kunde.isVerheiratet())
                {
                    Kunde.setDefaultLohnsteuerklasse();
                }
            }
            // Runs whether the dialog was confirmed or cancelled.
            DataUpdated();
        }

        protected virtual void btnBearbeiten_Click(object sender, EventArgs e)
        {
            // With several rows and none active, this only shows a hint, and the null check below
            // skips the edit.
            validateKindRowSelected();
            if (flexKinder.ActiveRow != null)
            {
                // The row's ListIndex selects the child, e.g. the second row gives index 1.
                Common_Core.Model.Personendaten.Kind kind = (Common_Core.Model.Personendaten.Kind) Kunde.getKinder().get(flexKinder.ActiveRow.ListIndex);
                var dlg =
                    new EingabeNeuesKind(kind, Kunde,
                        UIDialogMode.EDIT, mameMandatory);
                DialogResult res = dlg.ShowDialog();
                if (res == DialogResult.OK)
                {
                    Kunde.doDataChangedEvent();
                    if (Kunde.isVerheiratet())
                    {
                        Kunde.setDefaultLohnsteuerklasse();
                    }
                }
                DataUpdated();
            }
        }


        /// <summary>
        /// Removes the child at once with no confirmation, and resets the default tax class
        /// regardless of marital status, unlike add and edit.
        /// </summary>
        private void btnLoeschen_Click(object sender, EventArgs e)
        {
            validateKindRowSelected();
            if (flexKinder.ActiveRow != null)
            {
                Common_Core.Model.Personendaten.Kind _Kind =
                    (Common_Core.Model.Personendaten.Kind) Kunde.getKinder().get(flexKinder.ActiveRow.ListIndex);
                Kunde.removeKind(_Kind);
                Kunde.setDefaultLohnsteuerklasse();

                Kunde.doDataChangedEvent();
                DataUpdated();
            }
        }

        /// <summary>
        /// Does nothing when a row is active; with exactly one child it activates that row, and
        /// with zero or several children it shows a hint.
        /// </summary>
        protected void validateKindRowSelected()
        {
            if ((flexKinder.ActiveRow == null) && (Kunde.getKinder().size() == 1))
            {
                // Example: a customer with one child and nothing selected gets row 0 activated, so
                // edit or delete proceeds without a prompt.
                flexKinder.Rows[0].Activate();
            }
            else if (flexKinder.ActiveRow == null)
            {
                new CustomMessageBox("Bitte wählen Sie ein Kind aus.", "Hinweis").ShowDialog();
            }
        }
    }
}
