using Common_Core.Konstanten;
using Common_Core.Model.Kundendaten;
using Common_Print;
using Common_UI.Components.Buttons;
using Common_UI.Components.Grid;
using Common_UI.Components.Input;
using Common_UI.Components.Label;
using Common_UI.Graphiken.GUIGraphicFactory;
using Common_UI.Interfaces;
using Common_UI.UIAreas.KundenAreas.ApplicationFrames;
using Common_UI.Util;
using System.Windows.Forms;
using ChartingFactory.Core;
using EvraRia.Constants;
using Common_Base_Calc.Basisklassen.Exceptions;
using Common_Base;
using Common_Base.Constants;
using Common_Base.Environment;
using Common_Base.UI.CustomControls;
using Common_Base.UI.Util;
using Common_Base.ApplicationProperties;
using Common_Base.Icons;
using Common_Base.BestAdvice;
using Common_Base.BestAdvice.Model;
using Common_Base.ApplicationText;
using Common_Base.Application.InformationsMeldungen;
using Common_Base.Application;
using Common_Base.ApplicationOptions;
using Common_Core;
using Common_Core.UserConfig;
using Common_Base.Applicationlog;

namespace Tool_UI.ALVOVIA.Application
{
	/// <summary>
	/// New-client defaults for this configuration, supplied through IVoreinstellungenNeuKunde.
	/// </summary>
	public class VoreinstellungenNeuKunde : Common_Core.Basisklassen.Interfaces.IVoreinstellungenNeuKunde
	{
		/// <summary>
		/// Leaves the given client unchanged, so a new client keeps whatever values it already has.
		/// Any defaults would be set on the client here.
		/// </summary>
		public void setVoreinstellungenNeukunde(Kunde kunde)
		{
		}
	}
}
