/*
 * Implements the new-customer presets hook with an empty method, so a Kunde passed to
 * setVoreinstellungenNeukunde is left unchanged.
 */
using Common_Core.Model.Kundendaten;
using Common_Print;
using Common_UI.Components.Input;
using Common_UI.Interfaces;
using Common_UI.Util;
using System.Windows.Forms;
using Common_Base;
using Common_Base.Application;
using Common_Core;
using Common_Core.UserConfig;

namespace Tool_UI.ALVOVIA.Application
{
	public class VoreinstellungenNeuKunde : Common_Core.Basisklassen.Interfaces.IVoreinstellungenNeuKunde
	{
		public void setVoreinstellungenNeukunde(Kunde kunde)
		{
		}
	}
}
