/*
 * Shows one Registerstelle object in a group of text editors and writes edits back into it.
 * Assigning the Registerstelle property stores the object and calls fillGUI, which copies name,
 * address, contact data and registration number into the editors. Each editor's Validated handler
 * writes its text into the matching field of the stored object, then calls fillGUI to redisplay
 * everything from the object. When an application context exists, the constructor reads UI
 * settings that decide whether the editors are enabled and whether the registration number row is
 * shown.
 */
using Common_Base.Application;
using Common_Core.ApplicationContext;
using Common_Core.Model.Beraterdaten;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using System;
using System.Windows.Forms;

namespace Common_UI.Beraterdaten
{
    /// <summary>
    /// Control für die Eingabe / Anzeige der Registerstelle
    /// </summary>
    	public partial class EingabeRegisterstelle : UIBasisControl
	{
		/// <summary>
		/// Set only while fillGUI copies values, so a nested fillGUI call during that copy returns
		/// at once instead of running again.
		/// </summary>
		private bool updating = false;//Prüft ob ein Update getriggert wurde (verhindert Endlosschleife)
		/// <summary>
		/// Stays null until a non-null value is assigned; fillGUI and every Validated handler read
		/// through it.
		/// </summary>
		private Registerstelle mRegisterstelle = null;

		/// <summary>
		/// Constructor
		/// </summary>
		public EingabeRegisterstelle()
		{
			// Must run first, because the later steps configure editors that InitializeComponent
			// creates.
			InitializeComponent();
			CustomInitialization();

			// Without a context both settings are skipped, so editors keep their designer state:
			// enabled and visible.
			if (AppContextProvider.getApplicationContext() != null)
			{
				setControlPropertys(this,Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBeraterRegisterstelleEnabled());
				txtRegisternummerRegisterstelle.Visible = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowBeraterRegisternummer();
				// Label follows its editor so the whole registration number row hides together.
				lblRegistriernummerRegisterstelle.Visible = txtRegisternummerRegisterstelle.Visible;
			}
			registerKeyEventHandler(this);

		}

		/// <summary>
		/// Zusätzliche Initialisierung der UI-Controls
		/// </summary>
		void CustomInitialization()
		{
            IAppContextData ctx = (IAppContextData)AppContextProvider.getApplicationContext();
            // Without a context the PLZ editor keeps its default maximum length.
            if (ctx != null)
                txtPLZRegisterstelle.MaxLength = ctx.getMaxLengthForString("PLZ");
		}


	    /// <summary>
	    /// Status der Fields für Eingabe enabled/disabled setzen
	    /// </summary>
	    /// <param name="c">Control</param>
	    /// <param name="enabled">Status</param>
		private void setControlPropertys(Control c, bool enabled)
		{
			// The editors sit inside the group box, not directly on this control, so the method
			// recurses into every child; labels and the group box itself keep their state.
			foreach (Control control in c.Controls)
			{
				if (control is UltraTextEditor)
					control.Enabled = enabled;
		        setControlPropertys(control, enabled);
			}
		}

		/// <summary>
		/// Registerstelle
		/// </summary>
		public Registerstelle Registerstelle
		{
			set 
			{ 
				// A null value is ignored: the previous object and the displayed values stay
				// unchanged.
				if (value != null)
				{
					mRegisterstelle = value;
					fillGUI();
				}
			}
			get { return mRegisterstelle; }
		}
		
		public override void fillGUI()
		{
			if (updating)
				return;

			updating = true;
			
			// Values are read fresh through the nested objects each time, so the address and
			// contact objects must exist when this runs.
			txtNameRegisterstelle.Text = mRegisterstelle.getRegisterStelle().getName();
			txtPostfachRegisterstelle.Text = mRegisterstelle.getRegisterStelle().getAdresse().getPostfach();
			txtStrasseRegisterstelle.Text = mRegisterstelle.getRegisterStelle().getAdresse().getStrasse();
			txtHausnummerRegisterstelle.Text = mRegisterstelle.getRegisterStelle().getAdresse().getHausnummer();
			txtPLZRegisterstelle.Text = mRegisterstelle.getRegisterStelle().getAdresse().getPlz();
			txtOrtRegisterstelle.Text = mRegisterstelle.getRegisterStelle().getAdresse().getOrt();
			txtInternetRegisterstelle.Text = mRegisterstelle.getRegisterStelle().getKontaktdaten().getHomepage();
			txtTelefon1Registerstelle.Text = mRegisterstelle.getRegisterStelle().getKontaktdaten().getTelefon1();
			txtFaxRegisterstelle.Text = mRegisterstelle.getRegisterStelle().getKontaktdaten().getFax();
			txtRegisternummerRegisterstelle.Text = mRegisterstelle.getRegistrierungsnummer();

			updating = false;
		}

		#region EventHandler
		#region Registerstelle
		/// <summary>
		/// Runs after the editor loses focus and passes validation; the refresh afterwards shows
		/// what the object holds once the setter has run.
		/// </summary>
		private void txtNameRegisterstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.getRegisterStelle().setName(txtNameRegisterstelle.Text);
			fillGUI();
		}

		private void txtPostfachRegisterstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.getRegisterStelle().getAdresse().setPostfach(txtPostfachRegisterstelle.Text);
			fillGUI();
		}

		private void txtStrasseRegisterstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.getRegisterStelle().getAdresse().setStrasse(txtStrasseRegisterstelle.Text);
			fillGUI();
		}

		private void txtHausnummerRegisterstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.getRegisterStelle().getAdresse().setHausnummer(txtHausnummerRegisterstelle.Text);
			fillGUI();
		}

		private void txtPLZRegisterstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.getRegisterStelle().getAdresse().setPlz(txtPLZRegisterstelle.Text);
			fillGUI();
		}

		private void txtOrtRegisterstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.getRegisterStelle().getAdresse().setOrt(txtOrtRegisterstelle.Text);
			fillGUI();
		}

		private void txtInternetRegisterstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.getRegisterStelle().getKontaktdaten().setHomepage(txtInternetRegisterstelle.Text);
			fillGUI();
		}

		private void txtTelefon1Registerstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.getRegisterStelle().getKontaktdaten().setTelefon1(txtTelefon1Registerstelle.Text);
			fillGUI();
		}

		private void txtFaxRegisterstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.getRegisterStelle().getKontaktdaten().setFax(txtFaxRegisterstelle.Text);
			fillGUI();
		}

		#endregion

		/// <summary>
		/// The registration number lives on the outer object, not on the nested Registerstelle.
		/// </summary>
		private void txtRegisternummerRegisterstelle_Validated(object sender, EventArgs e)
		{
			mRegisterstelle.setRegistrierungsnummer(txtRegisternummerRegisterstelle.Text);
			fillGUI();
		}
		#endregion



        /// <summary>
        /// Wired to TextChanged in InitializeComponent, so deleting this empty method also needs
        /// that wiring removed to compile.
        /// </summary>
        private void txtRegisternummerRegisterstelle_TextChanged(object sender, EventArgs e)
        {
            
        }

	    /// <summary>
	    /// Wired to the label's Click in InitializeComponent; same removal rule applies.
	    /// </summary>
	    private void lblRegistriernummerRegisterstelle_Click(object sender, EventArgs e)
	    {

	    }
	}
}
