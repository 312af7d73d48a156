/*
 * Extends the shared income screen with a tax-situation group that shows the client's current
 * marginal tax rate as a sentence and as two coin pictures. The inherited net-income group is
 * hidden at design time. Each DataUpdated call, unless an update is already running, first runs
 * the base refresh, then fetches today's combined marginal rate, turns it into whole percent and
 * rebuilds the label text and both pictures from one coin resource image.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Resources;
using Common_Base_Calc.Types;
using Common_Base.Application;
using Common_Base_Calc;
using Common_Base_Calc.Types.Enums;
using Infragistics.Win.UltraWinEditors;
using Common_Base_Calc.Types.Interfaces;
using Infragistics.Win.UltraWinGrid;
using Common_Core;
using Infragistics.Win.Misc;
using System.ComponentModel;
using Common_Core.Util;
using Common_Print.Util;


namespace Tool_UI.ELLEREL.ApplicationControls
{
  public class Einkommen : Common_UI.ApplicationControls.Einkommen
  {

    #region Designer
    private Infragistics.Win.Misc.UltraGroupBox gbSteuersituation;
    private Infragistics.Win.Misc.UltraLabel lblSteuersituation;
    private Infragistics.Win.Misc.UltraLabel label4;
    private Infragistics.Win.Misc.UltraLabel label3;
    /// <summary>
    /// Left without an access modifier, so both picture boxes are private to this class.
    /// </summary>
    UltraPictureBox pbAnteilVi;
    UltraPictureBox pbSteueranteil;

    /// <summary> 
    /// Required designer variable.
    /// </summary>
    private System.ComponentModel.IContainer components;

    #endregion

    #region Instanzerzeugung und GUI-Inititialisierung
    /// <summary>
    /// InitializeComponent runs before styling and key registration so both apply to the controls
    /// it creates.
    /// </summary>
    public Einkommen()
        : base()
      {
        InitializeComponent();
        setVisualStyle();
        registerKeyEventHandler(this);
      }

    #endregion

    #region Events
    /// <summary>
    /// Recomputes the marginal tax text and coin images whenever client data changes.
    /// </summary>
    public override void DataUpdated()
    {
      // Skips the refresh while an update is running, so it is not redrawn on every partial
      // change.
      if (mUpdating)
        return;

      // The base refresh runs before the tax figures are computed here.
      base.DataUpdated();

      // A fraction of one, e.g. 0.4213 for 42.13 percent.
      decimal grenzsteuer = Common_Core.Util.SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
      // Rate as whole percent, rounded through an N0 string: 0.4213 gives "42" and so 42 cents per
      // euro. The parse assumes the N0 text has no group separator, which holds below 1000.
      int grenzsteuerprozent = Convert.ToInt32((grenzsteuer * 100).ToString("N0"));
      // Replaces the designer text, whose {0} placeholder shows only until the first refresh.
      lblSteuersituation.Text = String.Format("Auf den letzten Euro, den Sie verdienen, müssen Sie {0} Cent" + Environment.NewLine +
                                              "Steuern zahlen.", grenzsteuerprozent);


      // The coin image is loaded from resources again on every refresh.
      Image img = Common_Core.Util.ResourceHelper.getResourceImage("Eur.comm.orig.100.gif");
      // Both images use the same coin and percentage; the last argument is the only difference, so
      // the two pictures show the client's share and the tax share of one euro.
      pbAnteilVi.Image = Common_Print.Util.ImageUtil.GetImagePercentage(img, grenzsteuerprozent, Color.White, true, Color.White, false);
      pbSteueranteil.Image = Common_Print.Util.ImageUtil.GetImagePercentage(img, grenzsteuerprozent, Color.White, true, Color.White, true);
    }

    #endregion

    #region Cleanup
    /// <summary> 
    /// Clean up any resources being used.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      if (disposing && (components != null))
      {
        components.Dispose();
      }
      base.Dispose(disposing);
    }
    #endregion

    #region Windows Form Designer generated code

    /// <summary> 
    /// Required method for Designer support - do not modify 
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
      this.gbSteuersituation = new Infragistics.Win.Misc.UltraGroupBox();
      this.pbSteueranteil = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
      this.label4 = new Infragistics.Win.Misc.UltraLabel();
      this.label3 = new Infragistics.Win.Misc.UltraLabel();
      this.pbAnteilVi = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
      this.lblSteuersituation = new Infragistics.Win.Misc.UltraLabel();
      this.grpEinkommenVI.SuspendLayout();
      this.grpSozialversicherungVI.SuspendLayout();
      this.pnlPartner.SuspendLayout();
      this.grpSozialversicherungPartner.SuspendLayout();
      this.grpEinkommenPartner.SuspendLayout();
      this.grpNettoeinkommen.SuspendLayout();
      this.gbSteuersituation.SuspendLayout();
      this.SuspendLayout();
      // 
      // grpNettoeinkommen
      // 
      this.grpNettoeinkommen.Visible = false;
      // 
      // btnEinkommenDetailVI
      // 
      this.btnEinkommenDetailVI.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int) (((byte) (127)))), ((int) (((byte) (157)))), ((int) (((byte) (185)))));
      // 
      // btnEinkommenDetailPA
      // 
      this.btnEinkommenDetailPA.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int) (((byte) (127)))), ((int) (((byte) (157)))), ((int) (((byte) (185)))));
      // 
      // gbSteuersituation
      // 
      this.gbSteuersituation.Controls.Add(this.pbSteueranteil);
      this.gbSteuersituation.Controls.Add(this.label4);
      this.gbSteuersituation.Controls.Add(this.label3);
      this.gbSteuersituation.Controls.Add(this.pbAnteilVi);
      this.gbSteuersituation.Controls.Add(this.lblSteuersituation);
      this.gbSteuersituation.Location = new System.Drawing.Point(9, 246);
      this.gbSteuersituation.Name = "gbSteuersituation";
      this.gbSteuersituation.Size = new System.Drawing.Size(397, 268);
      this.gbSteuersituation.TabIndex = 4;
      this.gbSteuersituation.TabStop = false;
      this.gbSteuersituation.Text = "Steuersituation";
      // 
      // pbSteueranteil
      // 
      this.pbSteueranteil.Location = new System.Drawing.Point(206, 68);
      this.pbSteueranteil.Name = "pbSteueranteil";
      this.pbSteueranteil.Size = new System.Drawing.Size(159, 162);
      this.pbSteueranteil.TabIndex = 9;
      this.pbSteueranteil.TabStop = false;
      // 
      // label4
      // 
      this.label4.AutoSize = true;
      this.label4.Location = new System.Drawing.Point(259, 242);
      this.label4.Name = "label4";
      this.label4.Size = new System.Drawing.Size(63, 13);
      this.label4.TabIndex = 8;
      this.label4.Text = "Steueranteil";
      // 
      // label3
      // 
      this.label3.AutoSize = true;
      this.label3.Location = new System.Drawing.Point(75, 242);
      this.label3.Name = "label3";
      this.label3.Size = new System.Drawing.Size(48, 13);
      this.label3.TabIndex = 7;
      this.label3.Text = "Ihr Anteil";
      // 
      // pbAnteilVi
      // 
      this.pbAnteilVi.Location = new System.Drawing.Point(25, 68);
      this.pbAnteilVi.Name = "pbAnteilVi";
      this.pbAnteilVi.Size = new System.Drawing.Size(159, 162);
      this.pbAnteilVi.TabIndex = 5;
      this.pbAnteilVi.TabStop = false;
      // 
      // lblSteuersituation
      // 
      this.lblSteuersituation.Location = new System.Drawing.Point(9, 25);
      this.lblSteuersituation.Name = "lblSteuersituation";
      this.lblSteuersituation.Size = new System.Drawing.Size(367, 31);
      this.lblSteuersituation.TabIndex = 0;
      this.lblSteuersituation.Text = "Auf den letzten Euro, den Sie verdienen, müssen Sie {0} Cent\r\nSteuern zahlen.";
      // 
      // Einkommen
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.Controls.Add(this.gbSteuersituation);
      this.Name = "Einkommen";
      this.Size = new System.Drawing.Size(808, 574);
      this.Controls.SetChildIndex(this.grpNettoeinkommen, 0);
      this.Controls.SetChildIndex(this.pnlPartner, 0);
      this.Controls.SetChildIndex(this.grpSozialversicherungVI, 0);
      this.Controls.SetChildIndex(this.grpEinkommenVI, 0);
      this.Controls.SetChildIndex(this.gbSteuersituation, 0);
      this.grpEinkommenVI.ResumeLayout(false);
      this.grpSozialversicherungVI.ResumeLayout(false);
      this.pnlPartner.ResumeLayout(false);
      this.grpSozialversicherungPartner.ResumeLayout(false);
      this.grpEinkommenPartner.ResumeLayout(false);
      this.grpNettoeinkommen.ResumeLayout(false);
      this.gbSteuersituation.ResumeLayout(false);
      this.gbSteuersituation.PerformLayout();
      this.ResumeLayout(false);

    }

    #endregion
  }
}
