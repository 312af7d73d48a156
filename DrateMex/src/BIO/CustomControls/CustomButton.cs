namespace DrateMex.BIO.CustomControls {
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using Infragistics.Win.Misc;

    public class CustomButton : UltraButton {
        public CustomButton() {
            InitializeComponent();

            SetStyle(ControlStyles.SupportsTransparentBackColor, true);

            // The button style is set through a cast of its raw numeric value.
            ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            Appearance.BorderColor = Color.White;
            PressedAppearance.BackColor = Color.White;
            HotTrackAppearance.BackColor = Color.White;
            BackgroundImageLayout = ImageLayout.Center;

            // The tag marks this button for code elsewhere that reads the string value "ignore".
            this.Tag = "ignore";
        }

		#region Component Designer generated code
		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		
		private System.ComponentModel.IContainer components;

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();

        }
		#endregion
		#endregion


    }
}
