/*
 * User control offering three radio-button choices for how capital is paid out as an annuity, with
 * a percentage input for the mixed option; construction builds the layout, then registers key
 * handling.
 */
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.Einstellungen.Kapitalverrentung
{
	/// <summary>
	/// Summary description for Kapitalverrentung.
	/// </summary>
	public partial class Kapitalverrentung : UIBasisControl
	{
		#region constructor

		public Kapitalverrentung()
		{
			InitializeComponent();
            // Runs after InitializeComponent, so the control's child controls already exist when
            // it is passed on.
            registerKeyEventHandler(this);
		}
		#endregion

		#region override methods
		protected override void Dispose( bool disposing )
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		#endregion
	}
}
