namespace DrateMex.BIO.CustomControls {
    using System.ComponentModel;
    using System.Windows.Forms;
    using EvnoTo.BIO.Types.Enum;

    /// <summary>
    ///   <para>Class for connecting Options to a  Fragen / Wizzrad </para>
    /// </summary>
    public class FrageRadio : RadioButton {
        /// <summary>
        /// The wizard question this option belongs to; it is only stored here.
        /// </summary>
        private Frage frage;

        /// <summary>
        /// Initializes a new instance of the <see cref="FrageRadio" /> class.
        /// </summary>
        public FrageRadio() {
            InitializeComponent();
        }
        
        /// <summary>
        /// Initializes a new instance of the <see cref="FrageRadio" /> class.
        /// </summary>
        /// <param name="container">The container.</param>
        public FrageRadio(IContainer container) {
            // Registering with the container lets it dispose this control along with the rest of
            // the container.
            container.Add(this);

            InitializeComponent();
        }

        /// <summary>
        ///   <para>Property for anleging</para>
        /// </summary>
        /// <value>The frage.</value>
		[DisplayName("Frage")]
		[Description("Wizzard Fragen zuordnen")]
		[Category("Frage")]
        public Frage Frage {
            get { return frage; }
            set { frage = value; }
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
