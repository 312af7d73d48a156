/*
 * Loads a customer's person and property insurance record from the repository, gives every entry
 * without a VIPA value the default VERTRAGSPERSON, and hands the two lists to two selection
 * controls. The personenSachVers field is the shared state: it is loaded once in the constructor,
 * shown by fillGUI, saved by OK and printed by the print button. InitializeComponent must run
 * before the data is shown, because it creates the controls that fillGUI fills. Cancel closes the
 * form without saving anything.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Kundendaten;
using Common_Core.Repository;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls;
using System;
using System.Drawing.Text;
using System.Windows.Forms;

namespace Common_UI.ApplicationFrames
{
  /// <summary>
  /// Maske zur Erfassung der Personen- und Sachversicherungen f\u00fcr einen Kunden.
  /// </summary>
  public partial class PersonenSachVersicherungen : UIDetailmasken
  {
    /// <summary>
    /// The initializer keeps the field non-null until loadPersonenSachVers replaces it with the
    /// repository result.
    /// </summary>
    private Common_Core.Model.Basisdaten.PersonenSachVersicherungen.PersonenSachVers personenSachVers = new Common_Core.Model.Basisdaten.PersonenSachVersicherungen.PersonenSachVers();

    /// <summary>
    /// Set only while fillGUI runs, so a call to DataUpdated during filling does not start a second
    /// fill.
    /// </summary>
    private bool updating = false;

    /// <summary>
    /// Konstruktor.
    /// </summary>
    public PersonenSachVersicherungen()
      : base()
    {
      // Must come first, because DataUpdated calls fillGUI, which uses the controls created here.
      InitializeComponent();
      setVisualStyle();
      loadPersonenSachVers();
      DataUpdated();
      }
    public Common_Core.Model.Basisdaten.PersonenSachVersicherungen.PersonenSachVers getPersonenSachVers()
    {
      return personenSachVers;
    }

    private void loadPersonenSachVers()
      {
      var rep = RepositoryFactory.getRepository<IPersonenSachVersRepository>(typeof(IPersonenSachVersRepository)) ;
      personenSachVers = rep.get(Kunde);

      // A customer without a stored record gets an empty object, so the later getters and persist
      // do not work on null.
      if (personenSachVers == null)
        personenSachVers = new Common_Core.Model.Basisdaten.PersonenSachVersicherungen.PersonenSachVers();

      if (personenSachVers != null)
        {
        IListJN<Common_Core.Model.Basisdaten.PersonenSachVersicherungen.Versicherung> persVers = personenSachVers.getPersonenVersicherungen();
        IListJN<Common_Core.Model.Basisdaten.PersonenSachVersicherungen.Versicherung> sachVers = personenSachVers.getSachVersicherungen();
        ;
        // Only entries with no VIPA value are changed; entries that already have a value keep it.
        foreach (Common_Core.Model.Basisdaten.PersonenSachVersicherungen.Versicherung v in persVers)
            if (!v.getVipa().HasValue)
              v.setVipa(Common_Base_Calc.Types.Enums.VIPA.VERTRAGSPERSON);
        foreach (Common_Core.Model.Basisdaten.PersonenSachVersicherungen.Versicherung v in sachVers)
          if (!v.getVipa().HasValue)
            v.setVipa(Common_Base_Calc.Types.Enums.VIPA.VERTRAGSPERSON);

        personenSachVers.setPersonenVersicherungen(persVers);
        personenSachVers.setSachVersicherungen(sachVers);
        }
      }


    ///
    /// Funktionen
    /// 
    /// <summary>
    /// Eingaben werden gesetzt
    /// </summary>
    private void DataUpdated()
      {
      if (updating == false)
        {
        updating = true;
        fillGUI();
        updating = false;
        }
      }

    /// <summary>
    /// Setzen der GUI-Elemente
    /// </summary>
    private void fillGUI()
      {
      // Both controls use the same control type, and the second argument tells each one which kind
      // of insurance it shows.
      ctrlPersonenVersicherungen.setVersicherungen(personenSachVers.getPersonenVersicherungen(), AuswahlPersonenSachVers.PERSONENVERSICHERUNG);
      ctrlSachVersicherungen.setVersicherungen(personenSachVers.getSachVersicherungen(), AuswahlPersonenSachVers.SACHVERSICHERUNG);
      }

    /// <summary>
    /// Ok-Button gedrückt
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    private void btnOk_Click(object sender, EventArgs e)
      {
      var rep = RepositoryFactory.getRepository<IPersonenSachVersRepository>(typeof(IPersonenSachVersRepository));
      // Saves the same in-memory instance that was loaded and shown, under the current customer.
      rep.persist(personenSachVers,Kunde);

      DialogResult = DialogResult.OK;
      Close();
      }

    /// <summary>
    /// Abbrechen-Button gedrückt
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    private void btnAbbrechen_Click(object sender, EventArgs e)
      {
      // Nothing is saved, so the stored record stays as it was before the dialog opened.
      DialogResult = DialogResult.Cancel;
      Close();
      }

    private void btnDrucken_Click (object sender, EventArgs e)
      {
      // For name X and first name Y the result is "X_Y_Personen-Sachversicherungen_" followed by
      // the calculation date as a short date string.
      string dateiname = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Personen-Sachversicherungen_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
      // The document is built from the in-memory object, not from a new repository read.
      var dok = new DokumentenAnsichtDOC("Personen-/Sachversicherungen",
                                          new Common_Print.TextGenerators.TXTextGenPersSachVersicherungen(personenSachVers),
                                          dateiname, true);
          dok.ShowDialog(this);
      }

    /// <summary>
    /// Ressourcen freigeben
    /// </summary>
    protected override void Dispose(bool disposing)
      {
      if (disposing && (components != null))
        {
        components.Dispose();
        }
        // The two insurance controls are disposed here whenever disposing is true, even when
        // components is null.
        if (disposing)
          {
          this.ctrlPersonenVersicherungen.Dispose();
          this.ctrlSachVersicherungen.Dispose();
          }

      base.Dispose(disposing);
      }
    }
}
