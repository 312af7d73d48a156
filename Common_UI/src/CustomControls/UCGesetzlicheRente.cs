/*
 * Shows and edits the statutory pension of one person in a customer record, and keeps every field
 * in step with the model and a fresh pension calculation. setData stores the pension and its
 * person key, then fillGUI redraws the whole panel: it syncs the mode buttons, reruns the GRV
 * calculation from the customer data, shows or hides the survivor rows, and hands off to one of
 * three mode-specific fills that decide where each amount comes from and whether it can be edited.
 * Each handler that changes data writes the entry into the model, turning monthly amounts into
 * yearly ones, and then calls fillGUI. Control events raised during a refill run into the shared
 * updating flag, so the nested refill stops at once.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Module;
using Common_Base_Calc.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.Zusatzinformationen;

namespace Common_UI.CustomControls
{
  /// <summary>
  /// Panel for the statutory pension of the person chosen by vipa. Amounts are kept as yearly
  /// values in GesetzlicheRente and in the GRV output, but every field on the panel shows and takes
  /// monthly values.
  /// </summary>
  public class UCGesetzlicheRente : ApplicationImplementation.Base.UIBasisControl
  {
    /// <summary>
    /// Set only through setData; every handler below writes to it, so setData must run before the
    /// user can interact.
    /// </summary>
    private GesetzlicheRente gesetzlicheRente = null;
    /// <summary>
    /// Result of the latest GRV calculation, replaced on each fillGUI run. The fill methods and the
    /// detail dialog read it, so it stays null until setData has run.
    /// </summary>
    private ZaldeNor.GRV.Output.IOutputGRV outputGrv = null;
    /// <summary>
    /// Guards fillGUI against re-entry. Setting Checked, Value or Items during a refill fires the
    /// CheckedChanged, ValueChanged and Validated handlers, and each of them calls fillGUI again.
    /// </summary>
    private bool updating = false;
    /// <summary>
    /// Taken from the pension in setData; fillGUI casts it to VIPA for the GRV input, so setData
    /// must set it first.
    /// </summary>
    private VIPA? vipa = null;

    /// <summary>
    /// Disposed in Dispose only when it is not null.
    /// </summary>
    private System.ComponentModel.Container components = null;

    private Infragistics.Win.Misc.UltraGroupBox grpVorgabe;
    private Infragistics.Win.Misc.UltraGroupBox grpErwerbsminderungsrente;
    private Infragistics.Win.Misc.UltraGroupBox grpAltersrente;
    private Common_UI.Components.Input.IntegerInput neSchulHochschulJahreNach17Lebensjahr;
    private Infragistics.Win.Misc.UltraLabel label1;
    private Common_UI.Components.Input.CurrencyInput neVolleErwerbsminderungsRente;
    private Common_UI.Components.Input.CurrencyInput neTeilweiseErwerbsminderungsRente;
    private Infragistics.Win.Misc.UltraLabel label4;
    private Infragistics.Win.Misc.UltraLabel label3;
    private Common_UI.Components.Input.CurrencyInput neRentenhoeheWitwenrente;
    private Infragistics.Win.Misc.UltraLabel lblHinterbliebenenrente;
    private System.Windows.Forms.RadioButton rdbIndividuelleVorgabe;
    private System.Windows.Forms.RadioButton rdbRenteninformation;
    private System.Windows.Forms.RadioButton rdbBerechnung;
    private Infragistics.Win.Misc.UltraLabel label5;
    private System.Windows.Forms.RadioButton rdbVorgabeAlterRentenbeginnNEIN;
    private System.Windows.Forms.RadioButton rdbVorgabeAlterRentenbeginnJA;
    private Common_UI.ButtonControls.InfoButton btnDetailInfoRentensteigerung;
    private Common_UI.Components.Input.PercentageInput neSteigerungGesetzlicheRente;
    private Infragistics.Win.Misc.UltraLabel label8;
    private Infragistics.Win.Misc.UltraLabel label9;
    private Common_UI.Components.Input.CurrencyInput neGesetzlicheAltersrente;
    private Infragistics.Win.Misc.UltraLabel lblGesetzlicheAltersrente;
    private Common_UI.Components.Input.CurrencyInput neGesetzlicheRegelaltersrente;
    private Infragistics.Win.Misc.UltraLabel lblGesetzlicheRegelaltersrente;
    private Infragistics.Win.Misc.UltraGroupBox grpHinterbliebenenRente;
    private Common_UI.ButtonControls.DetailButton detailGesetzlicheAltersrente;
    private Common_UI.ButtonControls.InfoButton infoAlterGewuenschterRenteneintrittGRV;
    private Common_UI.ButtonControls.InfoButton infoGesetzlicheRegelaltersrente;
    private Common_UI.Components.Input.CurrencyInput neRentenhoeheHalbwaisenrente;
    private Infragistics.Win.Misc.UltraLabel label2;
    private Common_UI.ButtonControls.InfoButton infoRentenhoeheHalbwaisenrente;
    /// <summary>
    /// Keeping ja and nein in their own container makes them a separate radio group, so checking
    /// one does not uncheck the three mode buttons in grpVorgabe.
    /// </summary>
    private Infragistics.Win.Misc.UltraPanel pnlVorgabeAlterRentenbeginn;
    /// <summary>
    /// Each of these panels holds a label, an input and a button as one row, so fillGUI can hide
    /// the whole row with a single Visible switch.
    /// </summary>
    private Infragistics.Win.Misc.UltraPanel pnlRegelaltersgrenze;
    private Infragistics.Win.Misc.UltraPanel pnlHalbweisenrente;
    private Infragistics.Win.Misc.UltraPanel pnlWitwenrente;
    private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAlterGewuenschterRenteneintrittGRV;
    private Common_UI.ButtonControls.InfoButton infoGRVWitwenrente;

    /// <summary>
    /// Builds only the controls; the panel has no data until setData is called.
    /// </summary>
    public UCGesetzlicheRente()
    {
      // Dieser Aufruf ist für den Windows Form-Designer erforderlich.
      InitializeComponent();
    }
		
    /// <summary>
    /// Caches the vipa of the given pension, which later picks the person in Kunde, and then
    /// refreshes the whole panel.
    /// </summary>
    public void setData(GesetzlicheRente rente)
    {
      // rente must not be null, because its vipa is read on the next line.
      gesetzlicheRente = rente;
      vipa = rente.getVipa();
      this.fillGUI();
    }

    /// <summary>
    /// Single refresh point for setData and all edit handlers; each step below depends on the ones
    /// before it, as noted at each step.
    /// </summary>
    public override void fillGUI()
    {
      // A nested call from an event raised while the panel is being filled returns at once, so the
      // model is not written back from half-filled controls.
      if (updating) return;

      updating = true;

      // Runs first so the mode radio buttons match the model before the mode-specific fill below.
      fillVorgabeRentenhoehe();

      // Fills the designer template "Regelaltersrente p.M. mit {0} Jahren" with the normal
      // retirement age of the person; an age of 67 gives "Regelaltersrente p.M. mit 67 Jahren".
      lblGesetzlicheRegelaltersrente.Text = String.Format(lblGesetzlicheRegelaltersrente.Text, Kunde.getGrunddatenOutputs().getLebensOutput(vipa).getNormalesRentenbeginnAlter());

      // Builds a fresh GRV calculation on every refill, so each edit that ends in fillGUI
      // recomputes all derived amounts from the current customer data.
      outputGrv = new Common_Core.Model.Adapter.GRV.GRVService(new Common_Core.Model.Adapter.GRV.Input.InputGRV(Kunde, (VIPA)vipa)).getOutputGRV();
      
      // Fills the "{0} p.M." template with the widow or widower text that ModulGRV picks from the
      // person and from whether the large widow's pension applies.
      lblHinterbliebenenrente.Text = String.Format(lblHinterbliebenenrente.Text, ModulGRV.getTextWitweWitwer(Kunde.getPerson(vipa), outputGrv.isGrosseWitwenrente())); 

      // Survivor pensions are shown only when they can apply: the whole group is hidden without
      // spouse and children, the widow's row is hidden without a spouse, and the half-orphan row
      // is hidden without children.
      if (!Kunde.isVerheiratet() && !Kunde.isHatKinder())
        grpHinterbliebenenRente.Visible = false;
      else
      {
        // Both rows are made visible before one is hidden below; otherwise a row hidden on an
        // earlier refill would stay hidden after the marriage or children data changed.
        grpHinterbliebenenRente.Visible = true;
        this.pnlWitwenrente.Visible = true;
        this.pnlHalbweisenrente.Visible = true;

        if(!Kunde.isVerheiratet() && Kunde.isHatKinder())
          this.pnlWitwenrente.Visible = false;

        if(Kunde.isVerheiratet() && !Kunde.isHatKinder())
          this.pnlHalbweisenrente.Visible = false;
      }

        // Each mode sets which amount fields are read-only and where their values come from: the
        // simulation, the known values of the statement, or manual entry.
        switch (gesetzlicheRente.getVorgabeGesetzlicheRente())
        {
          case VorgabeGesetzlicheRente.BERECHNUNG:
            fillBerechnung();
            break;
          case VorgabeGesetzlicheRente.RENTENINFORMATION:
            fillRenteninformation();
            break;
          case VorgabeGesetzlicheRente.INDIVIDUEL:
            this.fillIndividuell();
            break;
        }

        // Setting Value here writes nothing back, because this input is wired only to Validated
        // and not to ValueChanged.
        neSteigerungGesetzlicheRente.Value = this.Kunde.getPerson(gesetzlicheRente.getVipa()).getSozialversicherungsdaten().getSteigerungGesetzlicheRente();

        // Setting ja to false does not check nein by itself, so both buttons are set explicitly.
        // The CheckedChanged event this raises is stopped by the updating guard.
        rdbVorgabeAlterRentenbeginnJA.Checked = gesetzlicheRente.isVorgabeAlterRentenbeginn();
        rdbVorgabeAlterRentenbeginnNEIN.Checked = !gesetzlicheRente.isVorgabeAlterRentenbeginn();

        // The partial disability pension always comes from the calculation, whatever mode is
        // chosen. Example: 9,600 per year is shown as 800 per month.
        neTeilweiseErwerbsminderungsRente.Value = outputGrv.getTeilweiseErwerbsminderungsrente() / 12;

      // The age of the start of payment can only be picked when a manual start age was chosen.
      cbAlterGewuenschterRenteneintrittGRV.Enabled = gesetzlicheRente.isVorgabeAlterRentenbeginn();

      // Runs after the mode-specific fill has set ReadOnly, so the tab order skips exactly the
      // fields that cannot be edited in the current mode.
      neGesetzlicheAltersrente.TabStop = !neGesetzlicheAltersrente.ReadOnly;
      neVolleErwerbsminderungsRente.TabStop = !neVolleErwerbsminderungsRente.ReadOnly;
      neRentenhoeheWitwenrente.TabStop = !neRentenhoeheWitwenrente.ReadOnly;
      neRentenhoeheHalbwaisenrente.TabStop = !neRentenhoeheHalbwaisenrente.ReadOnly;
      neGesetzlicheRegelaltersrente.TabStop = !neGesetzlicheRegelaltersrente.ReadOnly;

      // Cleared only after every control above has been set, so all events raised by those
      // assignments have already been swallowed.
      updating = false;
    }

    /// <summary>
    /// Syncs the three mode buttons with the stored mode and loads the school and university years.
    /// Disabling the calculation-based buttons does not change the stored mode, so a stored mode
    /// keeps its button checked even while that button is disabled.
    /// </summary>
    private void fillVorgabeRentenhoehe()
    {
      //Simulationsrechnung wegen Daten nicht möglich
      if (gesetzlicheRente.isBerechnungGRVAllowed())
      {
        rdbBerechnung.Enabled = true;
        rdbRenteninformation.Enabled = true;
      }
      else
      {
        rdbRenteninformation.Enabled = false;
        rdbBerechnung.Enabled = false;
      }

        // Each Checked assignment can raise CheckedChanged, whose handler writes the mode of the
        // checked button into the model before its fillGUI call returns at once. The button being
        // checked is the one for the stored mode, so that write repeats the stored value.
        if (gesetzlicheRente.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.BERECHNUNG)
        {
            rdbBerechnung.Checked = true;
            rdbRenteninformation.Checked = false;
            rdbIndividuelleVorgabe.Checked = false;
        }

        if (gesetzlicheRente.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.RENTENINFORMATION)
        {
            rdbBerechnung.Checked = false;
            rdbRenteninformation.Checked = true;
            rdbIndividuelleVorgabe.Checked = false;
        }

        if (gesetzlicheRente.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.INDIVIDUEL)
        {
            rdbBerechnung.Checked = false;
            rdbRenteninformation.Checked = false;
            rdbIndividuelleVorgabe.Checked = true;
        }

      // Setting Value raises ValueChanged, which is wired to the years handler. That handler
      // writes the same number back to the person's data, and its fillGUI call is stopped by the
      // updating guard.
      neSchulHochschulJahreNach17Lebensjahr.Value = this.Kunde.getPerson(vipa).getGrunddaten().getAnzahlSchulHochschuljahreUeber17();

        // In manual mode the school and university years feed no calculation, so the field is
        // locked.
        if (gesetzlicheRente.getVorgabeGesetzlicheRente() == VorgabeGesetzlicheRente.INDIVIDUEL)
        {
            neSchulHochschulJahreNach17Lebensjahr.ReadOnly = true;
            neSchulHochschulJahreNach17Lebensjahr.TabStop = false;
        }
        else
        {
            neSchulHochschulJahreNach17Lebensjahr.ReadOnly = false;
            neSchulHochschulJahreNach17Lebensjahr.TabStop = true;
        }
    }

    /// <summary>
    /// Simulation mode: every amount comes from the GRV output and is read-only, and the regular
    /// retirement row is shown.
    /// </summary>
    private void fillBerechnung()
    {
      neGesetzlicheAltersrente.ReadOnly = true;
      neVolleErwerbsminderungsRente.ReadOnly = true;
      neRentenhoeheWitwenrente.ReadOnly = true;
      neRentenhoeheHalbwaisenrente.ReadOnly = true;
      neGesetzlicheRegelaltersrente.ReadOnly = true;
      pnlRegelaltersgrenze.Visible = true;

      cbAlterGewuenschterRenteneintrittGRV.Items.Clear();

      // The offered ages run from the earliest possible GRV start to 80 inclusive. Example: an
      // earliest age of 63 gives 18 entries, 63 to 80.
      int min = Kunde.getGrunddatenOutputs().getLebensOutput(vipa).getAlterFruehestMoeglicherRenteneintrittGRV();
      int max = 80;

      for (int alter = min; alter <= max; alter++)
        cbAlterGewuenschterRenteneintrittGRV.Items.Add(alter);

      // Items are cleared and refilled first, so the stored age is only selected if it lies within
      // the new range.
      this.cbAlterGewuenschterRenteneintrittGRV.Value = gesetzlicheRente.getAlterGewuenschterRenteneintrittGRV();

      // Overwrites the designer template with text built here. The age comes from the GRV output,
      // not from the combo value; 65 gives "Rente p.M. mit 65 Jahren".
      this.lblGesetzlicheAltersrente.Text = "Rente p.M. mit " + outputGrv.getAlterRenteneintrittGRV() + " Jahren";
      this.detailGesetzlicheAltersrente.Visible = true;

      // Yearly output shown as a monthly amount; 18,000 per year is shown as 1,500.
      this.neGesetzlicheRegelaltersrente.Value = outputGrv.getGesetzlicheRegelaltersrente() / 12;
      // Takes the yearly value valid at the pension start date from the yearly series and turns it
      // into a monthly amount.
      this.neGesetzlicheAltersrente.Value = (ListHelper.getJahresWertBetragDatum(outputGrv.getGesetzlicheAltersrente(), gesetzlicheRente.getRentenStartDatum())) / 12;
      this.neVolleErwerbsminderungsRente.Value = outputGrv.getVolleErwerbsminderungsrente() / 12;
      this.neRentenhoeheWitwenrente.Value = outputGrv.getRentenhoeheWitwenrente() / 12;
      this.neRentenhoeheHalbwaisenrente.Value = outputGrv.getRentenhoeheHalbwaisenrente() / 12;
    }

    /// <summary>
    /// The statement mode uses the simulated old-age and survivor pensions, while the regular
    /// old-age pension and the full disability pension come from the known values of the statement
    /// and can be edited.
    /// </summary>
    private void fillRenteninformation()
    {
      // Builds the same age list as the simulation mode, from the earliest possible GRV start up
      // to 80.
      cbAlterGewuenschterRenteneintrittGRV.Items.Clear();

      int min = Kunde.getGrunddatenOutputs().getLebensOutput(vipa).getAlterFruehestMoeglicherRenteneintrittGRV();
      int max = 80;

      for (int alter = min; alter <= max; alter++)
        cbAlterGewuenschterRenteneintrittGRV.Items.Add(alter);

      this.cbAlterGewuenschterRenteneintrittGRV.Value = gesetzlicheRente.getAlterGewuenschterRenteneintrittGRV();

      neGesetzlicheAltersrente.ReadOnly = true;
      pnlRegelaltersgrenze.Visible = true;
      neGesetzlicheRegelaltersrente.ReadOnly = false;
      neVolleErwerbsminderungsRente.ReadOnly = false;
      neRentenhoeheWitwenrente.ReadOnly = true;
      neRentenhoeheHalbwaisenrente.ReadOnly = true;

      this.lblGesetzlicheAltersrente.Text = "Rente p.M. mit " + outputGrv.getAlterRenteneintrittGRV() + " Jahren";
      this.detailGesetzlicheAltersrente.Visible = true;

      this.neGesetzlicheAltersrente.Value = (ListHelper.getJahresWertBetragDatum(outputGrv.getGesetzlicheAltersrente(),gesetzlicheRente.getRentenStartDatum())) / 12;
      // Shows the stored known values of the statement. Editing these two fields writes them back
      // through their Validated handlers multiplied by 12, so a stored 16,800 is shown as 1,400
      // and an entry of 1,400 is stored as 16,800.
      this.neGesetzlicheRegelaltersrente.Value = gesetzlicheRente.getBekannteGesetzlicheRegelaltersrente() / 12;
      this.neVolleErwerbsminderungsRente.Value = gesetzlicheRente.getBekannteGesetzlicheVolleErwerbsminderungsrente() / 12;
      this.neRentenhoeheWitwenrente.Value = outputGrv.getRentenhoeheWitwenrente() / 12;
      this.neRentenhoeheHalbwaisenrente.Value = outputGrv.getRentenhoeheHalbwaisenrente() / 12;
    }

    /// <summary>
    /// Manual mode: all amounts come from the known values and can be edited. The age list starts
    /// at the career entry age instead of the earliest legal start age.
    /// </summary>
    private void fillIndividuell()
    {
      cbAlterGewuenschterRenteneintrittGRV.Items.Clear();

      // Example: a career entry age of 20 gives 61 entries, 20 to 80.
      int min = outputGrv.getAlterBerufseintritt();
      int max = 80;

      for (int alter = min; alter <= max; alter++)
        cbAlterGewuenschterRenteneintrittGRV.Items.Add(alter);

        // Even in manual mode the label takes its age from the GRV output, which was recalculated
        // in fillGUI.
        this.lblGesetzlicheAltersrente.Text = "Rente p.M. mit " + outputGrv.getAlterRenteneintrittGRV() + " Jahren";
        this.cbAlterGewuenschterRenteneintrittGRV.Value = gesetzlicheRente.getAlterGewuenschterRenteneintrittGRV();

      neGesetzlicheAltersrente.ReadOnly = false;
      neVolleErwerbsminderungsRente.ReadOnly = false;
      neRentenhoeheWitwenrente.ReadOnly = false;
      neRentenhoeheHalbwaisenrente.ReadOnly = false;

      // The regular retirement age row and the calculation detail button are hidden here, because
      // no simulation backs the amounts.
      pnlRegelaltersgrenze.Visible = false;
        detailGesetzlicheAltersrente.Visible = false;

      // The regular old-age pension field is neither refilled nor changed here; its row is hidden
      // instead.
      this.neGesetzlicheAltersrente.Value = (gesetzlicheRente.getBekannteGesetzlicheAltersrente()) / 12;
      this.neVolleErwerbsminderungsRente.Value = gesetzlicheRente.getBekannteGesetzlicheVolleErwerbsminderungsrente() / 12;
      this.neRentenhoeheWitwenrente.Value = gesetzlicheRente.getBekannteGesetzlicheRentenhoeheWitwenrente() / 12;
      this.neRentenhoeheHalbwaisenrente.Value = gesetzlicheRente.getBekannteGesetzlicheRentenhoeheHalbwaisenrente() / 12;
    }
	
    /// <summary>
    /// All three mode buttons share one path, so each change of mode runs the same write and
    /// refill.
    /// </summary>
    private void rdbBerechnung_CheckedChanged(object sender, System.EventArgs e)
    {
      SetVorgabeGesetzlicheRente();
    }

    private void rdbRenteninformation_CheckedChanged(object sender, System.EventArgs e)
    {
      SetVorgabeGesetzlicheRente();
    }

    private void rdbIndividuelleVorgabe_CheckedChanged(object sender, System.EventArgs e)
    {
      SetVorgabeGesetzlicheRente();
    }

    /// <summary>
    /// Each radio button raises CheckedChanged both when it is checked and when it is unchecked, so
    /// the mode is read from whichever button is checked now and not from the sender.
    /// </summary>
    private void SetVorgabeGesetzlicheRente()
    {
      // While the check moves from one button to another, there can be a moment when none is
      // checked. The model then keeps its mode, but fillGUI still runs.
      if (rdbBerechnung.Checked)
        gesetzlicheRente.setVorgabeGesetzlicheRente(VorgabeGesetzlicheRente.BERECHNUNG);

      if (rdbRenteninformation.Checked)
        gesetzlicheRente.setVorgabeGesetzlicheRente(VorgabeGesetzlicheRente.RENTENINFORMATION);

      if (rdbIndividuelleVorgabe.Checked)
        gesetzlicheRente.setVorgabeGesetzlicheRente(VorgabeGesetzlicheRente.INDIVIDUEL);

      this.fillGUI();
    }

    /// <summary>
    /// Wired to both ValueChanged and Validated, so every spin step already stores the value and
    /// recalculates.
    /// </summary>
    private void neSchulHochschulJahreNach17Lebensjahr_Validated(object sender, System.EventArgs e)
    {
      // The designer caps this field at 20 years; the value is stored on the person's base data,
      // not on the pension object.
      this.Kunde.getPerson(gesetzlicheRente.getVipa()).getGrunddaten().setAnzahlSchulHochschuljahreUeber17((int)neSchulHochschulJahreNach17Lebensjahr.Value);
      this.fillGUI();
    }

    private void infoGesetzlicheRegelaltersrente_Click(object sender, System.EventArgs e)
    {
      this.openInfoBox("InfoGesetzlicheRente","Regelaltersrente", "Regelaltersrente");
    }

    private void neGesetzlicheRegelaltersrente_Validated(object sender, System.EventArgs e)
    {
      // The field is monthly and the model is yearly. Example: an entry of 1,200 is stored as
      // 14,400.
      gesetzlicheRente.setBekannteGesetzlicheRegelaltersrente(neGesetzlicheRegelaltersrente.Value * 12);
      fillGUI();
    }

    private void rdbVorgabeAlterRentenbeginnJA_CheckedChanged(object sender, System.EventArgs e)
    {
      // Only the "ja" button is wired. Checking "nein" unchecks "ja", which raises this handler
      // with false.
      gesetzlicheRente.setVorgabeAlterRentenbeginn(rdbVorgabeAlterRentenbeginnJA.Checked);
      fillGUI();
    }

    private void infoAlterGewuenschterRenteneintrittGRV_Click(object sender, System.EventArgs e)
    {
      this.openInfoBox("InfoAlterBeginnRentenzahlung", "Alter zu Beginn der Rentenzahlung", "Alter zu Beginn der Rentenzahlung");
    }

    private void cbAlterGewuenschterRenteneintrittGRV_SelectedIndexChanged(object sender, System.EventArgs e)
    {
        // Raised by ValueChanged, which also fires while fillGUI clears and refills the list; the
        // updating guard then stops the nested refill.
        if (this.cbAlterGewuenschterRenteneintrittGRV.Value == null) return;
        // The list holds only int items added by the fill methods, so a non-null value casts to
        // int.
        gesetzlicheRente.setAlterGewuenschterRenteneintrittGRV((int)this.cbAlterGewuenschterRenteneintrittGRV.Value);
        fillGUI();
    }

    private void detailGesetzlicheAltersrente_Click(object sender, System.EventArgs e)
    {
      // Passes the currently chosen start age, so the detail dialog matches the amount shown in
      // the label.
      DetailGRV details = new DetailGRV(vipa, outputGrv, gesetzlicheRente.getAlterGewuenschterRenteneintrittGRV());
      // Modal dialog; the panel is not refilled after it closes, because the dialog receives only
      // values to read.
      details.ShowDialog(this);
    }

    private void neGesetzlicheAltersrente_Validated(object sender, System.EventArgs e)
    {
        // Stored as the known yearly old-age pension, which fillIndividuell shows again divided by
        // 12. An entry of 1,500 is stored as 18,000 and comes back as 1,500.
        gesetzlicheRente.setBekannteGesetzlicheAltersrente(neGesetzlicheAltersrente.Value * 12);
        fillGUI();
    }

    private void btnDetailInfoRentensteigerung_Click(object sender, EventArgs e)
    {
      // A new dialog is created on each click and shown modally over this panel.
      DetailInfoEntwicklungGRV detailGRV = new DetailInfoEntwicklungGRV();
      detailGRV.ShowDialog(this);
    }

    private void neSteigerungGesetzlicheRente_Validated(object sender, System.EventArgs e)
    {
      // The yearly increase is stored on the person's social insurance data, not on the pension
      // object. The field allows at most 7 percent.
      Kunde.getPerson(gesetzlicheRente.getVipa()).getSozialversicherungsdaten().setSteigerungGesetzlicheRente((decimal)neSteigerungGesetzlicheRente.Value);
      fillGUI();
    }

    private void neVolleErwerbsminderungsRente_Validated(object sender, System.EventArgs e)
    {
      // The known full disability pension is read back both in statement mode and in manual mode,
      // so an entry made in either mode shows in both.
      gesetzlicheRente.setBekannteGesetzlicheVolleErwerbsminderungsrente(neVolleErwerbsminderungsRente.Value * 12);
      fillGUI();
    }

    private void neRentenhoeheWitwenrente_Validated(object sender, System.EventArgs e)
    {
      // The known widow's pension is read back only by fillIndividuell; in the other modes the
      // field shows the calculated amount.
      gesetzlicheRente.setBekannteGesetzlicheRentenhoeheWitwenrente(neRentenhoeheWitwenrente.Value * 12);
      fillGUI();
    }
    #region Infofenster
    private void infoRentenhoeheHalbwaisenrente_Click(object sender, System.EventArgs e)
    {
      this.openInfoBox("InfoHalbwaisenRente","Halbwaisenrente", "Halbwaisenrente");
    }

    private void neRentenhoeheHalbwaisenrente_Validated(object sender, System.EventArgs e)
    {
      // Like the widow's pension, the known half-orphan pension is shown again only in manual
      // mode.
      gesetzlicheRente.setBekannteGesetzlicheRentenhoeheHalbwaisenrente(neRentenhoeheHalbwaisenrente.Value * 12);
      fillGUI();
    }

    private void infoGRVWitwenrente_Click(object sender, System.EventArgs e)
    {
      this.openInfoBox("InfoGRVWitwenrente", "Witwen-/Witwerrente", "Witwen-/Witwerrente");
    }

    #endregion
    #region Designer-Code
    /// <summary> 
    /// Die verwendeten Ressourcen bereinigen.
    /// </summary>
    protected override void Dispose( bool disposing )
    {
      // Managed components are released only on an explicit Dispose call, not when the finalizer
      // runs.
      if( disposing )
      {
        if(components != null)
        {
          components.Dispose();
        }
      }
      // The base control releases the child controls added to Controls.
      base.Dispose( disposing );
    }
		
    #region Vom Komponenten-Designer generierter Code
    /// <summary> 
    /// Erforderliche Methode für die Designerunterstützung. 
    /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    /// </summary>
    private void InitializeComponent()
    {
      this.grpVorgabe = new Infragistics.Win.Misc.UltraGroupBox();
      this.neSchulHochschulJahreNach17Lebensjahr = new Common_UI.Components.Input.IntegerInput();
      this.rdbIndividuelleVorgabe = new System.Windows.Forms.RadioButton();
      this.label1 = new Infragistics.Win.Misc.UltraLabel();
      this.rdbRenteninformation = new System.Windows.Forms.RadioButton();
      this.rdbBerechnung = new System.Windows.Forms.RadioButton();
      this.grpErwerbsminderungsrente = new Infragistics.Win.Misc.UltraGroupBox();
      this.neVolleErwerbsminderungsRente = new Common_UI.Components.Input.CurrencyInput();
      this.neTeilweiseErwerbsminderungsRente = new Common_UI.Components.Input.CurrencyInput();
      this.label4 = new Infragistics.Win.Misc.UltraLabel();
      this.label3 = new Infragistics.Win.Misc.UltraLabel();
      this.neRentenhoeheWitwenrente = new Common_UI.Components.Input.CurrencyInput();
      this.lblHinterbliebenenrente = new Infragistics.Win.Misc.UltraLabel();
      this.grpAltersrente = new Infragistics.Win.Misc.UltraGroupBox();
      this.pnlRegelaltersgrenze = new Infragistics.Win.Misc.UltraPanel();
      this.lblGesetzlicheRegelaltersrente = new Infragistics.Win.Misc.UltraLabel();
      this.neGesetzlicheRegelaltersrente = new Common_UI.Components.Input.CurrencyInput();
      this.infoGesetzlicheRegelaltersrente = new Common_UI.ButtonControls.InfoButton();
      this.pnlVorgabeAlterRentenbeginn = new Infragistics.Win.Misc.UltraPanel();
      this.label9 = new Infragistics.Win.Misc.UltraLabel();
      this.rdbVorgabeAlterRentenbeginnJA = new System.Windows.Forms.RadioButton();
      this.rdbVorgabeAlterRentenbeginnNEIN = new System.Windows.Forms.RadioButton();
      this.detailGesetzlicheAltersrente = new Common_UI.ButtonControls.DetailButton();
      this.infoAlterGewuenschterRenteneintrittGRV = new Common_UI.ButtonControls.InfoButton();
      this.cbAlterGewuenschterRenteneintrittGRV = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
      this.label5 = new Infragistics.Win.Misc.UltraLabel();
      this.btnDetailInfoRentensteigerung = new Common_UI.ButtonControls.InfoButton();
      this.neSteigerungGesetzlicheRente = new Common_UI.Components.Input.PercentageInput();
      this.label8 = new Infragistics.Win.Misc.UltraLabel();
      this.neGesetzlicheAltersrente = new Common_UI.Components.Input.CurrencyInput();
      this.lblGesetzlicheAltersrente = new Infragistics.Win.Misc.UltraLabel();
      this.grpHinterbliebenenRente = new Infragistics.Win.Misc.UltraGroupBox();
      this.pnlHalbweisenrente = new Infragistics.Win.Misc.UltraPanel();
      this.label2 = new Infragistics.Win.Misc.UltraLabel();
      this.infoRentenhoeheHalbwaisenrente = new Common_UI.ButtonControls.InfoButton();
      this.neRentenhoeheHalbwaisenrente = new Common_UI.Components.Input.CurrencyInput();
      this.pnlWitwenrente = new Infragistics.Win.Misc.UltraPanel();
      this.infoGRVWitwenrente = new Common_UI.ButtonControls.InfoButton();
      this.grpVorgabe.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.neSchulHochschulJahreNach17Lebensjahr)).BeginInit();
      this.grpErwerbsminderungsrente.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.neVolleErwerbsminderungsRente)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(this.neTeilweiseErwerbsminderungsRente)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(this.neRentenhoeheWitwenrente)).BeginInit();
      this.grpAltersrente.SuspendLayout();
      this.pnlRegelaltersgrenze.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.neGesetzlicheRegelaltersrente)).BeginInit();
      this.pnlVorgabeAlterRentenbeginn.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.neGesetzlicheAltersrente)).BeginInit();
      this.grpHinterbliebenenRente.SuspendLayout();
      this.pnlHalbweisenrente.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.neRentenhoeheHalbwaisenrente)).BeginInit();
      this.pnlWitwenrente.SuspendLayout();
      this.SuspendLayout();
      // 
      // grpVorgabe
      // 
      this.grpVorgabe.Controls.Add(this.neSchulHochschulJahreNach17Lebensjahr);
      this.grpVorgabe.Controls.Add(this.rdbIndividuelleVorgabe);
      this.grpVorgabe.Controls.Add(this.label1);
      this.grpVorgabe.Controls.Add(this.rdbRenteninformation);
      this.grpVorgabe.Controls.Add(this.rdbBerechnung);
      this.grpVorgabe.Location = new System.Drawing.Point(0, 0);
      this.grpVorgabe.Name = "grpVorgabe";
      this.grpVorgabe.Size = new System.Drawing.Size(540, 72);
      this.grpVorgabe.TabIndex = 0;
      this.grpVorgabe.TabStop = false;
      this.grpVorgabe.Text = "Vorgabe der Rentenhöhen ";
      // 
      // neSchulHochschulJahreNach17Lebensjahr
      // 
      this.neSchulHochschulJahreNach17Lebensjahr.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
      this.neSchulHochschulJahreNach17Lebensjahr.AutoSize = false;
      this.neSchulHochschulJahreNach17Lebensjahr.Location = new System.Drawing.Point(461, 44);
      this.neSchulHochschulJahreNach17Lebensjahr.MaxValue = 20;
      this.neSchulHochschulJahreNach17Lebensjahr.Name = "neSchulHochschulJahreNach17Lebensjahr";
      this.neSchulHochschulJahreNach17Lebensjahr.PromptChar = ' ';
      this.neSchulHochschulJahreNach17Lebensjahr.Size = new System.Drawing.Size(69, 22);
      this.neSchulHochschulJahreNach17Lebensjahr.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
      this.neSchulHochschulJahreNach17Lebensjahr.TabIndex = 3;
      this.neSchulHochschulJahreNach17Lebensjahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
      this.neSchulHochschulJahreNach17Lebensjahr.ValueChanged += new System.EventHandler(this.neSchulHochschulJahreNach17Lebensjahr_Validated);
      this.neSchulHochschulJahreNach17Lebensjahr.Validated += new System.EventHandler(this.neSchulHochschulJahreNach17Lebensjahr_Validated);
      // 
      // rdbIndividuelleVorgabe
      // 
      this.rdbIndividuelleVorgabe.Location = new System.Drawing.Point(361, 16);
      this.rdbIndividuelleVorgabe.Name = "rdbIndividuelleVorgabe";
      this.rdbIndividuelleVorgabe.Size = new System.Drawing.Size(176, 22);
      this.rdbIndividuelleVorgabe.TabIndex = 2;
      this.rdbIndividuelleVorgabe.TabStop = true;
      this.rdbIndividuelleVorgabe.Text = "nach individueller Vorgabe";
      this.rdbIndividuelleVorgabe.CheckedChanged += new System.EventHandler(this.rdbIndividuelleVorgabe_CheckedChanged);
      // 
      // label1
      // 
      this.label1.Location = new System.Drawing.Point(15, 42);
      this.label1.Name = "label1";
      this.label1.Size = new System.Drawing.Size(446, 22);
      this.label1.TabIndex = 0;
      this.label1.Text = "Anzahl der Schul-/Hochschuljahre nach dem 17. Lebensjahr ";
      // 
      // rdbRenteninformation
      // 
      this.rdbRenteninformation.Location = new System.Drawing.Point(190, 16);
      this.rdbRenteninformation.Name = "rdbRenteninformation";
      this.rdbRenteninformation.Size = new System.Drawing.Size(152, 22);
      this.rdbRenteninformation.TabIndex = 1;
      this.rdbRenteninformation.TabStop = true;
      this.rdbRenteninformation.Text = "aus Renteninformation";
      this.rdbRenteninformation.CheckedChanged += new System.EventHandler(this.rdbRenteninformation_CheckedChanged);
      // 
      // rdbBerechnung
      // 
      this.rdbBerechnung.Location = new System.Drawing.Point(15, 16);
      this.rdbBerechnung.Name = "rdbBerechnung";
      this.rdbBerechnung.Size = new System.Drawing.Size(216, 22);
      this.rdbBerechnung.TabIndex = 0;
      this.rdbBerechnung.TabStop = true;
      this.rdbBerechnung.Text = "mit Simulationsrechnung";
      this.rdbBerechnung.CheckedChanged += new System.EventHandler(this.rdbBerechnung_CheckedChanged);
      // 
      // grpErwerbsminderungsrente
      // 
      this.grpErwerbsminderungsrente.Controls.Add(this.neVolleErwerbsminderungsRente);
      this.grpErwerbsminderungsrente.Controls.Add(this.neTeilweiseErwerbsminderungsRente);
      this.grpErwerbsminderungsrente.Controls.Add(this.label4);
      this.grpErwerbsminderungsrente.Controls.Add(this.label3);
      this.grpErwerbsminderungsrente.Location = new System.Drawing.Point(0, 226);
      this.grpErwerbsminderungsrente.Name = "grpErwerbsminderungsrente";
      this.grpErwerbsminderungsrente.Size = new System.Drawing.Size(540, 71);
      this.grpErwerbsminderungsrente.TabIndex = 2;
      this.grpErwerbsminderungsrente.TabStop = false;
      this.grpErwerbsminderungsrente.Text = "Erwerbsminderungsrente";
      // 
      // neVolleErwerbsminderungsRente
      // 
      this.neVolleErwerbsminderungsRente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
      this.neVolleErwerbsminderungsRente.AutoSize = false;
      this.neVolleErwerbsminderungsRente.Location = new System.Drawing.Point(402, 16);
      this.neVolleErwerbsminderungsRente.Name = "neVolleErwerbsminderungsRente";
      this.neVolleErwerbsminderungsRente.PromptChar = ' ';
      this.neVolleErwerbsminderungsRente.ReadOnly = true;
      this.neVolleErwerbsminderungsRente.Size = new System.Drawing.Size(128, 22);
      this.neVolleErwerbsminderungsRente.TabIndex = 5;
      this.neVolleErwerbsminderungsRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
      this.neVolleErwerbsminderungsRente.TabStop = false;
      this.neVolleErwerbsminderungsRente.Validated += new System.EventHandler(this.neVolleErwerbsminderungsRente_Validated);
      // 
      // neTeilweiseErwerbsminderungsRente
      // 
      this.neTeilweiseErwerbsminderungsRente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
      this.neTeilweiseErwerbsminderungsRente.AutoSize = false;
      this.neTeilweiseErwerbsminderungsRente.Location = new System.Drawing.Point(402, 42);
      this.neTeilweiseErwerbsminderungsRente.Name = "neTeilweiseErwerbsminderungsRente";
      this.neTeilweiseErwerbsminderungsRente.PromptChar = ' ';
      this.neTeilweiseErwerbsminderungsRente.ReadOnly = true;
      this.neTeilweiseErwerbsminderungsRente.Size = new System.Drawing.Size(128, 22);
      this.neTeilweiseErwerbsminderungsRente.TabIndex = 4;
      this.neTeilweiseErwerbsminderungsRente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
      this.neTeilweiseErwerbsminderungsRente.TabStop = false;
      // 
      // label4
      // 
      this.label4.Location = new System.Drawing.Point(12, 42);
      this.label4.Name = "label4";
      this.label4.Size = new System.Drawing.Size(314, 22);
      this.label4.TabIndex = 2;
      this.label4.Text = "teilweise Erwerbsminderungsrente p.M.";
      // 
      // label3
      // 
      this.label3.Location = new System.Drawing.Point(12, 16);
      this.label3.Name = "label3";
      this.label3.Size = new System.Drawing.Size(314, 22);
      this.label3.TabIndex = 1;
      this.label3.Text = "volle Erwerbsminderungsrente p.M.";
      // 
      // neRentenhoeheWitwenrente
      // 
      this.neRentenhoeheWitwenrente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
      this.neRentenhoeheWitwenrente.AutoSize = false;
      this.neRentenhoeheWitwenrente.Location = new System.Drawing.Point(402, 0);
      this.neRentenhoeheWitwenrente.Name = "neRentenhoeheWitwenrente";
      this.neRentenhoeheWitwenrente.PromptChar = ' ';
      this.neRentenhoeheWitwenrente.ReadOnly = true;
      this.neRentenhoeheWitwenrente.Size = new System.Drawing.Size(128, 22);
      this.neRentenhoeheWitwenrente.TabIndex = 7;
      this.neRentenhoeheWitwenrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
      this.neRentenhoeheWitwenrente.TabStop = false;
      this.neRentenhoeheWitwenrente.Validated += new System.EventHandler(this.neRentenhoeheWitwenrente_Validated);
      // 
      // lblHinterbliebenenrente
      // 
      this.lblHinterbliebenenrente.Location = new System.Drawing.Point(12, 0);
      this.lblHinterbliebenenrente.Name = "lblHinterbliebenenrente";
      this.lblHinterbliebenenrente.Size = new System.Drawing.Size(314, 22);
      this.lblHinterbliebenenrente.TabIndex = 6;
      this.lblHinterbliebenenrente.Text = "{0} p.M.";
      // 
      // grpAltersrente
      // 
      this.grpAltersrente.Controls.Add(this.pnlRegelaltersgrenze);
      this.grpAltersrente.Controls.Add(this.pnlVorgabeAlterRentenbeginn);
      this.grpAltersrente.Controls.Add(this.detailGesetzlicheAltersrente);
      this.grpAltersrente.Controls.Add(this.infoAlterGewuenschterRenteneintrittGRV);
      this.grpAltersrente.Controls.Add(this.cbAlterGewuenschterRenteneintrittGRV);
      this.grpAltersrente.Controls.Add(this.label5);
      this.grpAltersrente.Controls.Add(this.btnDetailInfoRentensteigerung);
      this.grpAltersrente.Controls.Add(this.neSteigerungGesetzlicheRente);
      this.grpAltersrente.Controls.Add(this.label8);
      this.grpAltersrente.Controls.Add(this.neGesetzlicheAltersrente);
      this.grpAltersrente.Controls.Add(this.lblGesetzlicheAltersrente);
      this.grpAltersrente.Location = new System.Drawing.Point(0, 75);
      this.grpAltersrente.Name = "grpAltersrente";
      this.grpAltersrente.Size = new System.Drawing.Size(540, 149);
      this.grpAltersrente.TabIndex = 1;
      this.grpAltersrente.TabStop = false;
      this.grpAltersrente.Text = "Altersrente";
      // 
      // pnlRegelaltersgrenze.ClientArea
      // 
      this.pnlRegelaltersgrenze.ClientArea.Controls.Add(this.lblGesetzlicheRegelaltersrente);
      this.pnlRegelaltersgrenze.ClientArea.Controls.Add(this.neGesetzlicheRegelaltersrente);
      this.pnlRegelaltersgrenze.ClientArea.Controls.Add(this.infoGesetzlicheRegelaltersrente);
      this.pnlRegelaltersgrenze.Location = new System.Drawing.Point(0, 16);
      this.pnlRegelaltersgrenze.Name = "pnlRegelaltersgrenze";
      this.pnlRegelaltersgrenze.Size = new System.Drawing.Size(537, 22);
      this.pnlRegelaltersgrenze.TabIndex = 0;
      // 
      // lblGesetzlicheRegelaltersrente
      // 
      this.lblGesetzlicheRegelaltersrente.Location = new System.Drawing.Point(12, 0);
      this.lblGesetzlicheRegelaltersrente.Name = "lblGesetzlicheRegelaltersrente";
      this.lblGesetzlicheRegelaltersrente.Size = new System.Drawing.Size(314, 22);
      this.lblGesetzlicheRegelaltersrente.TabIndex = 1;
      this.lblGesetzlicheRegelaltersrente.Text = "Regelaltersrente p.M. mit {0} Jahren";
      // 
      // neGesetzlicheRegelaltersrente
      // 
      this.neGesetzlicheRegelaltersrente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
      this.neGesetzlicheRegelaltersrente.AutoSize = false;
      this.neGesetzlicheRegelaltersrente.Location = new System.Drawing.Point(402, 0);
      this.neGesetzlicheRegelaltersrente.Name = "neGesetzlicheRegelaltersrente";
      this.neGesetzlicheRegelaltersrente.PromptChar = ' ';
      this.neGesetzlicheRegelaltersrente.ReadOnly = true;
      this.neGesetzlicheRegelaltersrente.Size = new System.Drawing.Size(128, 22);
      this.neGesetzlicheRegelaltersrente.TabIndex = 0;
      this.neGesetzlicheRegelaltersrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
      this.neGesetzlicheRegelaltersrente.TabStop = false;
      this.neGesetzlicheRegelaltersrente.Validated += new System.EventHandler(this.neGesetzlicheRegelaltersrente_Validated);
      // 
      // infoGesetzlicheRegelaltersrente
      // 
      this.infoGesetzlicheRegelaltersrente.BackColor = System.Drawing.Color.Red;
      this.infoGesetzlicheRegelaltersrente.ForeColor = System.Drawing.Color.Red;
      this.infoGesetzlicheRegelaltersrente.Location = new System.Drawing.Point(373, 0);
      this.infoGesetzlicheRegelaltersrente.Name = "infoGesetzlicheRegelaltersrente";
      this.infoGesetzlicheRegelaltersrente.Size = new System.Drawing.Size(22, 22);
      this.infoGesetzlicheRegelaltersrente.TabIndex = 15;
      this.infoGesetzlicheRegelaltersrente.TabStop = false;
      this.infoGesetzlicheRegelaltersrente.Tag = "infoButton";
      this.infoGesetzlicheRegelaltersrente.Click += new System.EventHandler(this.infoGesetzlicheRegelaltersrente_Click);
      // 
      // pnlVorgabeAlterRentenbeginn.ClientArea
      // 
      this.pnlVorgabeAlterRentenbeginn.ClientArea.Controls.Add(this.label9);
      this.pnlVorgabeAlterRentenbeginn.ClientArea.Controls.Add(this.rdbVorgabeAlterRentenbeginnJA);
      this.pnlVorgabeAlterRentenbeginn.ClientArea.Controls.Add(this.rdbVorgabeAlterRentenbeginnNEIN);
      this.pnlVorgabeAlterRentenbeginn.Location = new System.Drawing.Point(0, 69);
      this.pnlVorgabeAlterRentenbeginn.Name = "pnlVorgabeAlterRentenbeginn";
      this.pnlVorgabeAlterRentenbeginn.Size = new System.Drawing.Size(537, 22);
      this.pnlVorgabeAlterRentenbeginn.TabIndex = 1;
      // 
      // label9
      // 
      this.label9.Location = new System.Drawing.Point(12, 0);
      this.label9.Name = "label9";
      this.label9.Size = new System.Drawing.Size(314, 22);
      this.label9.TabIndex = 7;
      this.label9.Text = "Alter zu Rentenbeginn manuell anpassen?";
      // 
      // rdbVorgabeAlterRentenbeginnJA
      // 
      this.rdbVorgabeAlterRentenbeginnJA.Location = new System.Drawing.Point(402, 0);
      this.rdbVorgabeAlterRentenbeginnJA.Name = "rdbVorgabeAlterRentenbeginnJA";
      this.rdbVorgabeAlterRentenbeginnJA.Size = new System.Drawing.Size(61, 22);
      this.rdbVorgabeAlterRentenbeginnJA.TabIndex = 1;
      this.rdbVorgabeAlterRentenbeginnJA.TabStop = true;
      this.rdbVorgabeAlterRentenbeginnJA.Text = "ja";
      this.rdbVorgabeAlterRentenbeginnJA.CheckedChanged += new System.EventHandler(this.rdbVorgabeAlterRentenbeginnJA_CheckedChanged);
      // 
      // rdbVorgabeAlterRentenbeginnNEIN
      // 
      this.rdbVorgabeAlterRentenbeginnNEIN.Location = new System.Drawing.Point(469, 0);
      this.rdbVorgabeAlterRentenbeginnNEIN.Name = "rdbVorgabeAlterRentenbeginnNEIN";
      this.rdbVorgabeAlterRentenbeginnNEIN.Size = new System.Drawing.Size(61, 22);
      this.rdbVorgabeAlterRentenbeginnNEIN.TabIndex = 2;
      this.rdbVorgabeAlterRentenbeginnNEIN.TabStop = true;
      this.rdbVorgabeAlterRentenbeginnNEIN.Text = "nein";
      // 
      // detailGesetzlicheAltersrente
      // 
      this.detailGesetzlicheAltersrente.BackColor = System.Drawing.Color.Green;
      this.detailGesetzlicheAltersrente.ForeColor = System.Drawing.Color.Green;
      this.detailGesetzlicheAltersrente.Location = new System.Drawing.Point(373, 95);
      this.detailGesetzlicheAltersrente.Name = "detailGesetzlicheAltersrente";
      this.detailGesetzlicheAltersrente.Size = new System.Drawing.Size(22, 22);
      this.detailGesetzlicheAltersrente.TabIndex = 17;
      this.detailGesetzlicheAltersrente.TabStop = false;
      this.detailGesetzlicheAltersrente.Tag = "detailButton";
      this.detailGesetzlicheAltersrente.Click += new System.EventHandler(this.detailGesetzlicheAltersrente_Click);
      // 
      // infoAlterGewuenschterRenteneintrittGRV
      // 
      this.infoAlterGewuenschterRenteneintrittGRV.BackColor = System.Drawing.Color.Red;
      this.infoAlterGewuenschterRenteneintrittGRV.ForeColor = System.Drawing.Color.Red;
      this.infoAlterGewuenschterRenteneintrittGRV.Location = new System.Drawing.Point(373, 42);
      this.infoAlterGewuenschterRenteneintrittGRV.Name = "infoAlterGewuenschterRenteneintrittGRV";
      this.infoAlterGewuenschterRenteneintrittGRV.Size = new System.Drawing.Size(22, 22);
      this.infoAlterGewuenschterRenteneintrittGRV.TabIndex = 16;
      this.infoAlterGewuenschterRenteneintrittGRV.TabStop = false;
      this.infoAlterGewuenschterRenteneintrittGRV.Tag = "infoButton";
      this.infoAlterGewuenschterRenteneintrittGRV.Click += new System.EventHandler(this.infoAlterGewuenschterRenteneintrittGRV_Click);
      // 
      // cbAlterGewuenschterRenteneintrittGRV
      // 
      this.cbAlterGewuenschterRenteneintrittGRV.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
      this.cbAlterGewuenschterRenteneintrittGRV.Location = new System.Drawing.Point(402, 42);
      this.cbAlterGewuenschterRenteneintrittGRV.Name = "cbAlterGewuenschterRenteneintrittGRV";
      this.cbAlterGewuenschterRenteneintrittGRV.Size = new System.Drawing.Size(128, 21);
      this.cbAlterGewuenschterRenteneintrittGRV.TabIndex = 3;
      this.cbAlterGewuenschterRenteneintrittGRV.ValueChanged += new System.EventHandler(this.cbAlterGewuenschterRenteneintrittGRV_SelectedIndexChanged);
      // 
      // label5
      // 
      this.label5.Location = new System.Drawing.Point(12, 42);
      this.label5.Name = "label5";
      this.label5.Size = new System.Drawing.Size(314, 23);
      this.label5.TabIndex = 13;
      this.label5.Text = "Alter zu Beginn der Rentenzahlung ";
      // 
      // btnDetailInfoRentensteigerung
      // 
      this.btnDetailInfoRentensteigerung.BackColor = System.Drawing.Color.Orange;
      this.btnDetailInfoRentensteigerung.ForeColor = System.Drawing.Color.Orange;
      this.btnDetailInfoRentensteigerung.Location = new System.Drawing.Point(373, 121);
      this.btnDetailInfoRentensteigerung.Name = "btnDetailInfoRentensteigerung";
      this.btnDetailInfoRentensteigerung.Size = new System.Drawing.Size(22, 22);
      this.btnDetailInfoRentensteigerung.TabIndex = 10;
      this.btnDetailInfoRentensteigerung.TabStop = false;
      this.btnDetailInfoRentensteigerung.Tag = "infoButton";
      this.btnDetailInfoRentensteigerung.Click += new System.EventHandler(this.btnDetailInfoRentensteigerung_Click);
      // 
      // neSteigerungGesetzlicheRente
      // 
      this.neSteigerungGesetzlicheRente.Location = new System.Drawing.Point(402, 121);
      this.neSteigerungGesetzlicheRente.Margin = new System.Windows.Forms.Padding(0);
      this.neSteigerungGesetzlicheRente.MaskInput = "nnn.nn\\%";
      this.neSteigerungGesetzlicheRente.MaxValue = 7;
      this.neSteigerungGesetzlicheRente.MinValue = -2147483648;
      this.neSteigerungGesetzlicheRente.Name = "neSteigerungGesetzlicheRente";
      this.neSteigerungGesetzlicheRente.ReadOnly = false;
      this.neSteigerungGesetzlicheRente.Size = new System.Drawing.Size(128, 22);
      this.neSteigerungGesetzlicheRente.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
      this.neSteigerungGesetzlicheRente.TabIndex = 5;
      this.neSteigerungGesetzlicheRente.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
      this.neSteigerungGesetzlicheRente.Validated += new System.EventHandler(this.neSteigerungGesetzlicheRente_Validated);
      // 
      // label8
      // 
      this.label8.Location = new System.Drawing.Point(12, 121);
      this.label8.Name = "label8";
      this.label8.Size = new System.Drawing.Size(314, 22);
      this.label8.TabIndex = 8;
      this.label8.Text = "angenommene Rentensteigerung p.a.";
      // 
      // neGesetzlicheAltersrente
      // 
      this.neGesetzlicheAltersrente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
      this.neGesetzlicheAltersrente.AutoSize = false;
      this.neGesetzlicheAltersrente.Location = new System.Drawing.Point(402, 95);
      this.neGesetzlicheAltersrente.Name = "neGesetzlicheAltersrente";
      this.neGesetzlicheAltersrente.PromptChar = ' ';
      this.neGesetzlicheAltersrente.ReadOnly = true;
      this.neGesetzlicheAltersrente.Size = new System.Drawing.Size(128, 22);
      this.neGesetzlicheAltersrente.TabIndex = 4;
      this.neGesetzlicheAltersrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
      this.neGesetzlicheAltersrente.TabStop = false;
      this.neGesetzlicheAltersrente.Validated += new System.EventHandler(this.neGesetzlicheAltersrente_Validated);
      // 
      // lblGesetzlicheAltersrente
      // 
      this.lblGesetzlicheAltersrente.Location = new System.Drawing.Point(12, 95);
      this.lblGesetzlicheAltersrente.Name = "lblGesetzlicheAltersrente";
      this.lblGesetzlicheAltersrente.Size = new System.Drawing.Size(314, 22);
      this.lblGesetzlicheAltersrente.TabIndex = 5;
      this.lblGesetzlicheAltersrente.Text = "Rente p.M. mit {0} Jahren";
      // 
      // grpHinterbliebenenRente
      // 
      this.grpHinterbliebenenRente.Controls.Add(this.pnlHalbweisenrente);
      this.grpHinterbliebenenRente.Controls.Add(this.pnlWitwenrente);
      this.grpHinterbliebenenRente.Location = new System.Drawing.Point(0, 300);
      this.grpHinterbliebenenRente.Name = "grpHinterbliebenenRente";
      this.grpHinterbliebenenRente.Size = new System.Drawing.Size(540, 70);
      this.grpHinterbliebenenRente.TabIndex = 3;
      this.grpHinterbliebenenRente.TabStop = false;
      this.grpHinterbliebenenRente.Text = "Hinterbliebenen-Rente";
      // 
      // pnlHalbweisenrente.ClientArea
      // 
      this.pnlHalbweisenrente.ClientArea.Controls.Add(this.label2);
      this.pnlHalbweisenrente.ClientArea.Controls.Add(this.infoRentenhoeheHalbwaisenrente);
      this.pnlHalbweisenrente.ClientArea.Controls.Add(this.neRentenhoeheHalbwaisenrente);
      this.pnlHalbweisenrente.Location = new System.Drawing.Point(0, 42);
      this.pnlHalbweisenrente.Name = "pnlHalbweisenrente";
      this.pnlHalbweisenrente.Size = new System.Drawing.Size(534, 22);
      this.pnlHalbweisenrente.TabIndex = 1;
      // 
      // label2
      // 
      this.label2.Location = new System.Drawing.Point(12, 0);
      this.label2.Name = "label2";
      this.label2.Size = new System.Drawing.Size(314, 22);
      this.label2.TabIndex = 8;
      this.label2.Text = "Halbwaisenrente p.M. ";
      // 
      // infoRentenhoeheHalbwaisenrente
      // 
      this.infoRentenhoeheHalbwaisenrente.BackColor = System.Drawing.Color.Red;
      this.infoRentenhoeheHalbwaisenrente.ForeColor = System.Drawing.Color.Red;
      this.infoRentenhoeheHalbwaisenrente.Location = new System.Drawing.Point(373, 0);
      this.infoRentenhoeheHalbwaisenrente.Name = "infoRentenhoeheHalbwaisenrente";
      this.infoRentenhoeheHalbwaisenrente.Size = new System.Drawing.Size(22, 22);
      this.infoRentenhoeheHalbwaisenrente.TabIndex = 17;
      this.infoRentenhoeheHalbwaisenrente.TabStop = false;
      this.infoRentenhoeheHalbwaisenrente.Tag = "infoButton";
      this.infoRentenhoeheHalbwaisenrente.Click += new System.EventHandler(this.infoRentenhoeheHalbwaisenrente_Click);
      // 
      // neRentenhoeheHalbwaisenrente
      // 
      this.neRentenhoeheHalbwaisenrente.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
      this.neRentenhoeheHalbwaisenrente.AutoSize = false;
      this.neRentenhoeheHalbwaisenrente.Location = new System.Drawing.Point(402, 0);
      this.neRentenhoeheHalbwaisenrente.Name = "neRentenhoeheHalbwaisenrente";
      this.neRentenhoeheHalbwaisenrente.PromptChar = ' ';
      this.neRentenhoeheHalbwaisenrente.ReadOnly = true;
      this.neRentenhoeheHalbwaisenrente.Size = new System.Drawing.Size(128, 22);
      this.neRentenhoeheHalbwaisenrente.TabIndex = 9;
      this.neRentenhoeheHalbwaisenrente.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
      this.neRentenhoeheHalbwaisenrente.TabStop = false;
      this.neRentenhoeheHalbwaisenrente.Validated += new System.EventHandler(this.neRentenhoeheHalbwaisenrente_Validated);
      // 
      // pnlWitwenrente.ClientArea
      // 
      this.pnlWitwenrente.ClientArea.Controls.Add(this.infoGRVWitwenrente);
      this.pnlWitwenrente.ClientArea.Controls.Add(this.lblHinterbliebenenrente);
      this.pnlWitwenrente.ClientArea.Controls.Add(this.neRentenhoeheWitwenrente);
      this.pnlWitwenrente.Location = new System.Drawing.Point(0, 16);
      this.pnlWitwenrente.Name = "pnlWitwenrente";
      this.pnlWitwenrente.Size = new System.Drawing.Size(534, 22);
      this.pnlWitwenrente.TabIndex = 0;
      // 
      // infoGRVWitwenrente
      // 
      this.infoGRVWitwenrente.BackColor = System.Drawing.Color.Red;
      this.infoGRVWitwenrente.ForeColor = System.Drawing.Color.Red;
      this.infoGRVWitwenrente.Location = new System.Drawing.Point(373, 0);
      this.infoGRVWitwenrente.Name = "infoGRVWitwenrente";
      this.infoGRVWitwenrente.Size = new System.Drawing.Size(22, 22);
      this.infoGRVWitwenrente.TabIndex = 17;
      this.infoGRVWitwenrente.TabStop = false;
      this.infoGRVWitwenrente.Tag = "infoButton";
      this.infoGRVWitwenrente.Click += new System.EventHandler(this.infoGRVWitwenrente_Click);
      // 
      // UCGesetzlicheRente
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.Controls.Add(this.grpHinterbliebenenRente);
      this.Controls.Add(this.grpErwerbsminderungsrente);
      this.Controls.Add(this.grpVorgabe);
      this.Controls.Add(this.grpAltersrente);
      this.Name = "UCGesetzlicheRente";
      this.Size = new System.Drawing.Size(543, 374);
      this.grpVorgabe.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.neSchulHochschulJahreNach17Lebensjahr)).EndInit();
      this.grpErwerbsminderungsrente.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.neVolleErwerbsminderungsRente)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(this.neTeilweiseErwerbsminderungsRente)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(this.neRentenhoeheWitwenrente)).EndInit();
      this.grpAltersrente.ResumeLayout(false);
      this.pnlRegelaltersgrenze.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.neGesetzlicheRegelaltersrente)).EndInit();
      this.pnlVorgabeAlterRentenbeginn.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.neGesetzlicheAltersrente)).EndInit();
      this.grpHinterbliebenenRente.ResumeLayout(false);
      this.pnlHalbweisenrente.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.neRentenhoeheHalbwaisenrente)).EndInit();
      this.pnlWitwenrente.ResumeLayout(false);
      this.ResumeLayout(false);

    }
    #endregion
    #endregion
  }
}
