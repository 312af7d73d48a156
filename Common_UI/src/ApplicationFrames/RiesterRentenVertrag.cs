/*
 * Lets the user switch the Riester pension option on or off in the shared custom user settings.
 * Each click on the checkbox writes to those settings at once. Closing decides the outcome:
 * closing with OK saves the settings, and any other close writes back the value captured in the
 * constructor. This way a cancelled dialog leaves the setting unchanged.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Util;
using Infragistics.Win.UltraWinEditors;
using Common_Core.UserConfig;
namespace Common_UI.ApplicationFrames
{
  public partial class RiesterRentenVertrag : UIDetailmasken
  {
    /// <summary>
    /// ursprünglicher Zustand der Auswahl
    /// beim Abbrechenfall wird der Zustand wieder zurückgesetzt
    /// </summary>
    private readonly bool mOldUseRiesterRentenVertrag;

    /// <summary>
    /// default Konstruktor
    /// </summary>
    public RiesterRentenVertrag()
    {
      InitializeComponent();
      registerKeyEventHandler(this);
      
      // The original value is read before fillGUI runs, because setting Checked can raise
      // CheckedChanged and write to the settings.
      mOldUseRiesterRentenVertrag = UserConfigManager.getInstance()
                                      .getCustomSettings().isUseRiesterRentenVertrag();

      fillGUI();
    }

    /// <summary>
    /// füllt die GUI
    /// </summary>
    private void fillGUI()
    {
      chkRiesterRentenVertrag.Checked = UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag();
    }

    private void btnOk_Click(object sender, EventArgs e)
    {
      DialogResult = DialogResult.OK;
      Close();
    }

    private void btnAbbrechen_Click(object sender, EventArgs e)
    {
      DialogResult = DialogResult.Cancel;
      Close();
    }

    private void chkRiesterRentenVertrag_CheckedChanged(object sender, EventArgs e)
    {
      UserConfigManager.getInstance().getCustomSettings().setUseRiesterRentenVertrag(chkRiesterRentenVertrag.Checked);
    }

    private void RiesterRentenVertrag_FormClosing(object sender, FormClosingEventArgs e)
    {
      if (DialogResult == DialogResult.OK)
      {
        // Saves the whole custom settings object, not just this flag.
        Common_Core.UserConfig.Util.CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
      }
      else
      {
        // Covers Abbrechen and any other close that does not leave DialogResult as OK, and undoes
        // the live change made by the checkbox.
        UserConfigManager.getInstance().getCustomSettings().setUseRiesterRentenVertrag(mOldUseRiesterRentenVertrag);
      }
      
    }
  }
}
