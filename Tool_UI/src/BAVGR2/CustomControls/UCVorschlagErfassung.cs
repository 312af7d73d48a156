/*
 * A WinForms user control where the user picks how one proposal's conversion amount is given
 * (gross, net, subsidy-optimised or total contribution) and enters that amount. setData stores the
 * controller, vipa, proposal number and customer, then fillGUI reads the scenario from the
 * customer and shows the stored mode and its matching amount. Changing the combo writes the mode
 * back to the proposal, while leaving the amount field writes the amount to the setter for the
 * current mode and may show a subsidy-limit notice. Both handlers then mark the data changed and
 * call fireUpdateGUI. Both handlers read the szenario, vipa and vorschlag fields, so setData has
 * to run before the user edits anything.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Application.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.BAVGR2.Model.SzenarioDaten;

namespace Tool_UI.BAVGR2.CustomControls
{
  public class UCVorschlagErfassung : UIBasisControl
  {
    private VIPA vipa;
    private BAVGRSzenario2 szenario;
    private Kunde kundeControl;
    /// <summary>
    /// Proposal number passed to getBAVVorschlag and berechneBAV; it stays 0 until setData supplies
    /// one.
    /// </summary>
    private int vorschlag = 0;

    private IController baseController = null;
    private UltraGroupBox grpVorschlag;
    private Common_UI.ButtonControls.InfoButton infoBeitragsvorgabe;
    private UltraComboEditor cbEntgeldumwandlung;
    private CurrencyInput neEntgeltumwandlungVorgegeben;

    public UCVorschlagErfassung()
    {
      this.InitializeComponent();
      IListJN<KeyValuePairJN<Enum, string>> kv;
      // Pairs of enum key and caption; InitializeComponent sets ValueMember to "Key" and
      // DisplayMember to "Value", so the combo's Value is the enum and its text is the caption.
      kv = new ListJN<KeyValuePairJN<Enum, string>>();
      // Only the four listed modes get a caption; any other enum value is left out of the list.
      foreach (Beitragsvorgabe iB in EnumUtilsJN.getEnumValues(typeof(Beitragsvorgabe)))
      {
        switch (iB)
        {
          case Beitragsvorgabe.BRUTTOUMWANDLUNG:
            kv.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.BRUTTOUMWANDLUNG, "Bruttoumwandlung p.M."));
            break;
          case Beitragsvorgabe.NETTOUMWANDLUNG:
            kv.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.NETTOUMWANDLUNG, "Nettoumwandlung p.M."));
            break;
          case Beitragsvorgabe.FOERDEROPTIMIERT:
            kv.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.FOERDEROPTIMIERT, "förderopt. Umwandlung p.M."));
            break;
          case Beitragsvorgabe.PRODUKTBEITRAG:
            kv.add(new KeyValuePairJN<Enum, string>(Beitragsvorgabe.PRODUKTBEITRAG, "Gesamtbeitrag p.M."));
            break;
        }
      }
      // Bound after InitializeComponent, so the value and display members are already set when the
      // list arrives.
      this.cbEntgeldumwandlung.DataSource = kv;
    }

    /// <summary>
    /// All four fields are assigned before fillGUI because fillGUI reads every one of them; kunde1
    /// must supply a BAVGRSzenario2 or the cast in fillGUI fails.
    /// </summary>
    public void setData(IController baseController1, VIPA vipa1, int vorschlag1, Kunde kunde1)
    {
      this.baseController = baseController1;
      this.vipa = vipa1;
      this.vorschlag = vorschlag1;
      this.kundeControl = kunde1;
      // The group title numbers the proposal, e.g. 2 gives "Vorschlag 2".
      this.grpVorschlag.Text = "Vorschlag " + vorschlag;

      this.fillGUI();
    }

    public override void fillGUI()
    {
      //Die aktuellen Werte in die GUI schreiben
      szenario = (BAVGRSzenario2)kundeControl.getSzenario();
      PersonBAVGR pbav = szenario.getPersonBAVGR(vipa);
      BAVVorschlag vorschlag = pbav.getBAVVorschlag(this.vorschlag);
      Beitragsvorgabe? beitragsvorgabe = vorschlag.getBeitragsvorgabe();
      // The handler is detached while the stored mode is written, so loading the screen does not
      // run the change handler and mark the data as changed.
      this.cbEntgeldumwandlung.ValueChanged -= new System.EventHandler(this.cbEntgeldumwandlung_SelectedIndexChanged);
      this.cbEntgeldumwandlung.Value = beitragsvorgabe;
      this.cbEntgeldumwandlung.ValueChanged += new System.EventHandler(this.cbEntgeldumwandlung_SelectedIndexChanged);

      // A null or unlisted mode matches no case, so the amount field keeps whatever value it
      // showed before.
      switch (beitragsvorgabe)
      {
        case Beitragsvorgabe.BRUTTOUMWANDLUNG:
          this.neEntgeltumwandlungVorgegeben.Value = vorschlag.getBruttoumwandlung();
          break;
        case Beitragsvorgabe.FOERDEROPTIMIERT:
          // In subsidy-optimised mode the amount is not stored on the proposal, so it is
          // recalculated and shown as the resulting gross conversion.
          Common_Core.Model.Adapter.BAV.Output.IOutputBAV obav2 = this.szenario.berechneBAV(kundeControl, vipa, this.vorschlag, null, false);
          this.neEntgeltumwandlungVorgegeben.Value = obav2.getBruttoumwandlung();
          break;
        case Beitragsvorgabe.PRODUKTBEITRAG:
          this.neEntgeltumwandlungVorgegeben.Value = vorschlag.getProduktbeitrag();
          break;
        case Beitragsvorgabe.NETTOUMWANDLUNG:
          this.neEntgeltumwandlungVorgegeben.Value = vorschlag.getNettobeitrag();
          break;
      }

      // The subsidy-optimised amount is derived, so the field is locked and skipped by Tab; every
      // other mode is editable.
      if (beitragsvorgabe == Beitragsvorgabe.FOERDEROPTIMIERT)
      {
        this.neEntgeltumwandlungVorgegeben.ReadOnly = true;
        this.neEntgeltumwandlungVorgegeben.TabStop = false;
      }
      else
      {
        this.neEntgeltumwandlungVorgegeben.ReadOnly = false;
        this.neEntgeltumwandlungVorgegeben.TabStop = true;
      }
    }

    /// <summary>
    /// Wired to ValueChanged both in InitializeComponent and again by fillGUI after each load.
    /// </summary>
    private void cbEntgeldumwandlung_SelectedIndexChanged(object sender, EventArgs e)
    {
      // ValueChanged fires while the DataSource is bound in the constructor, before setData has
      // supplied a scenario; this guard skips that case.
      if (this.szenario == null)
        return;
      this.szenario.getPersonBAVGR(vipa).setDefaultsChanged(true);
      // The cast assumes the combo holds a Beitragsvorgabe; a null value would throw here.
      this.szenario.getPersonBAVGR(vipa).getBAVVorschlag(this.vorschlag).setBeitragsvorgabe((Beitragsvorgabe)this.cbEntgeldumwandlung.Value);
      if (this.baseController != null)
        this.baseController.SetDataChanged(true);
      // Called after the model holds the new mode, so any refresh it triggers reads the updated
      // proposal.
      this.fireUpdateGUI();
    }

    private void infoBeitragsvorgabe_Click(object sender, EventArgs e)
    {
      this.openInfoBox("InfoBAVGREmpfehlungUmwandlungsvorgabe", "Umwandlungsvorgabe", "Umwandlungsvorgabe");
    }

    private void neEntgeltumwandlungVorgegeben_Validated(object sender, EventArgs e)
    {
      // The handler dereferences szenario without the null check the combo handler has, so it
      // relies on fillGUI having run via setData before the field can be validated.
      BAVVorschlag vorschlag = this.szenario.getPersonBAVGR(vipa).getBAVVorschlag(this.vorschlag);

      // Markiere Kunde als geändert
      this.szenario.getPersonBAVGR(vipa).setDefaultsChanged(true);

      // Captured before the switch writes the new value, so the later comparison can tell whether
      // the entered amount differs from the stored gross conversion.
      decimal oldBruttoumwandlung = vorschlag.getBruttoumwandlung();
      // The new value is written by mode. With net 150 entered in NETTOUMWANDLUNG mode,
      // setNettoumwandlung(150) is called and the gross amount is only changed by the proposal's
      // own logic, if at all.
      switch (vorschlag.getBeitragsvorgabe())
      {
        case Beitragsvorgabe.NETTOUMWANDLUNG:
          vorschlag.setNettoumwandlung(this.neEntgeltumwandlungVorgegeben.Value);
          break;
        case Beitragsvorgabe.PRODUKTBEITRAG:
          vorschlag.setProduktbeitrag(this.neEntgeltumwandlungVorgegeben.Value);
          break;
        // FOERDEROPTIMIERT also lands here, but in that mode the field is read-only, so normally
        // only BRUTTOUMWANDLUNG reaches this branch.
        default:
          vorschlag.setBruttoumwandlung(this.neEntgeltumwandlungVorgegeben.Value);
          break;
      }
      // Warnsystem
      if (this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.REIN_GEF || this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.GEF_KOMBI || this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg1() == Rententyp.REIN_KAPITAL)
      {
        // The limit check runs only when the first selected path is one of the three listed
        // Rententyp values; for any other type no calculation is made here.
        Common_Core.Model.Adapter.BAV.Output.IOutputBAV obav1 = this.szenario.berechneBAV(kundeControl, vipa, this.vorschlag, null, false);
        // The two calculations differ only in the last flag; when the result with it set is lower,
        // the entered gross conversion exceeds the (remaining) maximum subsidisable amount and the
        // notice is shown.
        Common_Core.Model.Adapter.BAV.Output.IOutputBAV obav2 = this.szenario.berechneBAV(kundeControl, vipa, this.vorschlag, null, true);
        // For example, if the entered gross is 300 and the capped calculation returns 250, the
        // notice appears with 250 formatted as currency with two decimals in the current culture.
        if (obav2.getBruttoumwandlung() < obav1.getBruttoumwandlung())
          new Common_UI.ApplicationFrames.CustomMessageBox("Bitte beachten Sie, dass die eingegebene Bruttoumwandlungshöhe über der (verbleibenden) maximal förderbaren Bruttoumwandlungshöhe (" + obav2.getBruttoumwandlung().ToString("C2") + ") liegt.", "Hinweis").ShowDialog();
      }

      // The comparison is always against the stored gross amount. For example, with an old gross
      // of 200, entering 200 in net mode leaves SetDataChanged uncalled, although
      // setDefaultsChanged was already set above.
      if ((oldBruttoumwandlung != this.neEntgeltumwandlungVorgegeben.Value) && this.baseController != null)
      {
        this.baseController.SetDataChanged(true); // Markiere BGFile als geändert
      }
      this.fireUpdateGUI();
    }

    /// <summary>
    /// Designer layout. The group box fills the 318×58 control, with the combo at x=6, the info
    /// button at x=200 and the amount field at x=229. Tab order runs from the combo (320) to the
    /// amount (321), and the info button (322) is left out of tabbing.
    /// </summary>
    private void InitializeComponent()
    {
      Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
      this.grpVorschlag = new Infragistics.Win.Misc.UltraGroupBox();
      this.infoBeitragsvorgabe = new Common_UI.ButtonControls.InfoButton();
      this.cbEntgeldumwandlung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
      this.neEntgeltumwandlungVorgegeben = new Common_UI.Components.Input.CurrencyInput();
      ((System.ComponentModel.ISupportInitialize)(this.grpVorschlag)).BeginInit();
      this.grpVorschlag.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.cbEntgeldumwandlung)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlungVorgegeben)).BeginInit();
      this.SuspendLayout();
      // 
      // grpVorschlag
      // 
      this.grpVorschlag.Controls.Add(this.infoBeitragsvorgabe);
      this.grpVorschlag.Controls.Add(this.cbEntgeldumwandlung);
      this.grpVorschlag.Controls.Add(this.neEntgeltumwandlungVorgegeben);
      this.grpVorschlag.Location = new System.Drawing.Point(0, 0);
      this.grpVorschlag.Name = "grpVorschlag";
      this.grpVorschlag.Size = new System.Drawing.Size(318, 58);
      this.grpVorschlag.TabIndex = 2;
      this.grpVorschlag.Text = "Vorschlag 1";
      // 
      // infoBeitragsvorgabe
      // 
      appearance1.BackColor = System.Drawing.Color.Red;
      appearance1.ForeColor = System.Drawing.Color.Red;
      this.infoBeitragsvorgabe.Appearance = appearance1;
      this.infoBeitragsvorgabe.BackColorInternal = System.Drawing.Color.Red;
      this.infoBeitragsvorgabe.ForeColor = System.Drawing.Color.Red;
      this.infoBeitragsvorgabe.Location = new System.Drawing.Point(200, 23);
      this.infoBeitragsvorgabe.Margin = new System.Windows.Forms.Padding(0);
      this.infoBeitragsvorgabe.Name = "infoBeitragsvorgabe";
      this.infoBeitragsvorgabe.Size = new System.Drawing.Size(22, 22);
      this.infoBeitragsvorgabe.TabIndex = 322;
      this.infoBeitragsvorgabe.TabStop = false;
      this.infoBeitragsvorgabe.Tag = "infoButton";
      this.infoBeitragsvorgabe.Click += new System.EventHandler(this.infoBeitragsvorgabe_Click);
      // 
      // cbEntgeldumwandlung
      // 
      this.cbEntgeldumwandlung.DisplayMember = "Value";
      this.cbEntgeldumwandlung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
      this.cbEntgeldumwandlung.Location = new System.Drawing.Point(6, 23);
      this.cbEntgeldumwandlung.Name = "cbEntgeldumwandlung";
      this.cbEntgeldumwandlung.Size = new System.Drawing.Size(187, 21);
      this.cbEntgeldumwandlung.TabIndex = 320;
      this.cbEntgeldumwandlung.ValueMember = "Key";
      this.cbEntgeldumwandlung.ValueChanged += new System.EventHandler(this.cbEntgeldumwandlung_SelectedIndexChanged);
      // 
      // neEntgeltumwandlungVorgegeben
      // 
      appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
      this.neEntgeltumwandlungVorgegeben.Appearance = appearance2;
      this.neEntgeltumwandlungVorgegeben.AutoSize = false;
      this.neEntgeltumwandlungVorgegeben.Location = new System.Drawing.Point(229, 23);
      this.neEntgeltumwandlungVorgegeben.Name = "neEntgeltumwandlungVorgegeben";
      this.neEntgeltumwandlungVorgegeben.PromptChar = ' ';
      this.neEntgeltumwandlungVorgegeben.Size = new System.Drawing.Size(80, 22);
      this.neEntgeltumwandlungVorgegeben.TabIndex = 321;
      this.neEntgeltumwandlungVorgegeben.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
      this.neEntgeltumwandlungVorgegeben.Validated += new System.EventHandler(this.neEntgeltumwandlungVorgegeben_Validated);
      // 
      // UCVorschlagErfassung
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.Controls.Add(this.grpVorschlag);
      this.Margin = new System.Windows.Forms.Padding(0);
      this.Name = "UCVorschlagErfassung";
      this.Size = new System.Drawing.Size(318, 58);
      this.Tag = "transparent";
      ((System.ComponentModel.ISupportInitialize)(this.grpVorschlag)).EndInit();
      this.grpVorschlag.ResumeLayout(false);
      this.grpVorschlag.PerformLayout();
      ((System.ComponentModel.ISupportInitialize)(this.cbEntgeldumwandlung)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(this.neEntgeltumwandlungVorgegeben)).EndInit();
      this.ResumeLayout(false);
    }
  }
}
