/*
 * A user control for viewing and editing the seven text rules of a Common_Core BURegeln model
 * object. Assigning a model through BU_Regeln stores it and calls fillGUI, which copies each rule
 * into its own multiline editor. When an editor fires Validated, its handler writes the text back
 * through the matching setter and then reloads all seven editors from the model. The updating flag
 * stops fillGUI from running a second copy while one is already in progress.
 */
namespace Common_UI.CustomControls
{
	[System.Diagnostics.CodeAnalysis.SuppressMessage("Major Code Smell", "S1200:Classes should not be coupled to too many other classes (Single Responsibility Principle)", Justification = "<Ausstehend>")]
	public class BURegeln : Common_UI.ApplicationImplementation.Base.UIBasisControl
	{
		internal Infragistics.Win.Misc.UltraLabel Label3;
		internal Infragistics.Win.Misc.UltraLabel Label2;
		internal Infragistics.Win.Misc.UltraLabel Label1;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txt_Regel_07;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txt_Regel_06;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txt_Regel_05;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txt_Regel_04;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txt_Regel_03;
		internal Infragistics.Win.Misc.UltraLabel lbl_Regel_05;
		internal Infragistics.Win.Misc.UltraLabel lbl_Regel_04;
		internal Infragistics.Win.Misc.UltraLabel lbl_Regel_03;
		internal Infragistics.Win.Misc.UltraLabel lbl_Regel_02;
		internal Infragistics.Win.Misc.UltraLabel lbl_Regel_01;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txt_Regel_02;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txt_Regel_01;
		internal Infragistics.Win.Misc.UltraGroupBox GroupBox1;
		internal Infragistics.Win.Misc.UltraLabel lbl_Regel_07;
		internal Infragistics.Win.Misc.UltraLabel lbl_Regel_06;
		// required designer variable.
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Builds the child controls first, then passes this control to registerKeyEventHandler.
		/// </summary>
		public BURegeln()
		{
			this.InitializeComponent();

			// ereignisbehandler registrieren
			this.registerKeyEventHandler(this);
		}

		/// <summary>
		/// A null assignment is ignored and leaves the previous model and editor texts in place.
		/// Any other value replaces the model and refreshes all seven editors at once.
		/// </summary>
		public Common_Core.Model.Basisdaten.BURegeln BU_Regeln
		{
			get
			{
				return this.mBURegeln;
			}

			set
			{
				if (value is object)
				{
					this.mBURegeln = value;
					this.fillGUI();
				}
			}
		}

		/// <summary>
		/// Stays null until a non-null value is assigned through BU_Regeln.
		/// </summary>
		private Common_Core.Model.Basisdaten.BURegeln mBURegeln;

		/// <summary>
		/// Copies rules 1 to 7 from the model into txt_Regel_01 to txt_Regel_07, in that order. A
		/// call made while a copy is still in progress returns without doing anything.
		/// </summary>
		public override void fillGUI()
		{
			if (this.updating)
				return;

			this.updating = true;
			this.txt_Regel_01.Text = this.mBURegeln.getRegel1();
			this.txt_Regel_02.Text = this.mBURegeln.getRegel2();
			this.txt_Regel_03.Text = this.mBURegeln.getRegel3();
			this.txt_Regel_04.Text = this.mBURegeln.getRegel4();
			this.txt_Regel_05.Text = this.mBURegeln.getRegel5();
			this.txt_Regel_06.Text = this.mBURegeln.getRegel6();
			this.txt_Regel_07.Text = this.mBURegeln.getRegel7();
			this.updating = false;
		}

		/// <summary>
		/// True only while fillGUI is setting the editor texts.
		/// </summary>
		private bool updating;

		/// <summary>
		/// Stores the text as rule 1, then reloads every editor so each one shows what the model
		/// now holds. Handlers 2 to 7 follow the same pattern for their own rule.
		/// </summary>
		private void txt_Regel_01_Validated(object sender, System.EventArgs e)
		{
			this.mBURegeln.setRegel1(this.txt_Regel_01.Text);
			this.fillGUI();
		}

		private void txt_Regel_02_Validated(object sender, System.EventArgs e)
		{
			this.mBURegeln.setRegel2(this.txt_Regel_02.Text);
			this.fillGUI();
		}

		private void txt_Regel_03_Validated(object sender, System.EventArgs e)
		{
			this.mBURegeln.setRegel3(this.txt_Regel_03.Text);
			this.fillGUI();
		}

		private void txt_Regel_04_Validated(object sender, System.EventArgs e)
		{
			this.mBURegeln.setRegel4(this.txt_Regel_04.Text);
			this.fillGUI();
		}

		private void txt_Regel_05_Validated(object sender, System.EventArgs e)
		{
			this.mBURegeln.setRegel5(this.txt_Regel_05.Text);
			this.fillGUI();
		}

		private void txt_Regel_06_Validated(object sender, System.EventArgs e)
		{
			this.mBURegeln.setRegel6(this.txt_Regel_06.Text);
			this.fillGUI();
		}

		private void txt_Regel_07_Validated(object sender, System.EventArgs e)
		{
			this.mBURegeln.setRegel7(this.txt_Regel_07.Text);
			this.fillGUI();
		}

		/// <summary>
		/// Disposes the components container only when disposing is true and the container exists,
		/// and always hands off to the base class afterwards.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components is object)
			{
				this.components.Dispose();
			}

			base.Dispose(disposing);
		}

		/// <summary>
		/// Places the seven editors at 480 by 50 pixels, one above the next, with TabIndex 0 to 6
		/// giving top-to-bottom tab order. Each editor's Validated event is wired to its handler,
		/// and layout stays suspended until every control has been added.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Code Quality", "CA506:Avoid referencing many objects in a single assembly", Justification = "<Ausstehend>")]
		private void InitializeComponent()
		{
			this.Label3 = new Infragistics.Win.Misc.UltraLabel();
			this.Label2 = new Infragistics.Win.Misc.UltraLabel();
			this.Label1 = new Infragistics.Win.Misc.UltraLabel();
			this.txt_Regel_07 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txt_Regel_06 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txt_Regel_05 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txt_Regel_04 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txt_Regel_03 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lbl_Regel_05 = new Infragistics.Win.Misc.UltraLabel();
			this.lbl_Regel_04 = new Infragistics.Win.Misc.UltraLabel();
			this.lbl_Regel_03 = new Infragistics.Win.Misc.UltraLabel();
			this.lbl_Regel_02 = new Infragistics.Win.Misc.UltraLabel();
			this.lbl_Regel_01 = new Infragistics.Win.Misc.UltraLabel();
			this.txt_Regel_02 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txt_Regel_01 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.GroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.lbl_Regel_07 = new Infragistics.Win.Misc.UltraLabel();
			this.lbl_Regel_06 = new Infragistics.Win.Misc.UltraLabel();
			this.GroupBox1.SuspendLayout();
			this.SuspendLayout();
			this.Label3.Location = new System.Drawing.Point(16, 448);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(626, 32);
			this.Label3.TabIndex = 95;
			this.Label3.Text = "Beim Berufsunfähigkeits-Check werden diese Regeln auf der Maske Empfehlung und in der Analyse ausgewiesen.";
			this.Label2.Location = new System.Drawing.Point(16, 427);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(626, 21);
			this.Label2.TabIndex = 94;
			this.Label2.Text = "Hier können Sie 7 goldene BU-Regeln entsprechend Ihrer persönlichen Philosophie hinterlegen.";
			this.Label1.Location = new System.Drawing.Point(16, 408);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(203, 19);
			this.Label1.TabIndex = 93;
			this.Label1.Text = "Hinweis zu den BU-Regeln:";
			this.txt_Regel_07.Location = new System.Drawing.Point(40, 349);
			this.txt_Regel_07.Multiline = true;
			this.txt_Regel_07.Name = "txt_Regel_07";
			this.txt_Regel_07.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.txt_Regel_07.Size = new System.Drawing.Size(480, 50);
			this.txt_Regel_07.TabIndex = 6;
			this.txt_Regel_07.Validated += this.txt_Regel_07_Validated;
			this.txt_Regel_06.Location = new System.Drawing.Point(40, 294);
			this.txt_Regel_06.Multiline = true;
			this.txt_Regel_06.Name = "txt_Regel_06";
			this.txt_Regel_06.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.txt_Regel_06.Size = new System.Drawing.Size(480, 50);
			this.txt_Regel_06.TabIndex = 5;
			this.txt_Regel_06.Validated += this.txt_Regel_06_Validated;
			this.txt_Regel_05.Location = new System.Drawing.Point(40, 239);
			this.txt_Regel_05.Multiline = true;
			this.txt_Regel_05.Name = "txt_Regel_05";
			this.txt_Regel_05.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.txt_Regel_05.Size = new System.Drawing.Size(480, 50);
			this.txt_Regel_05.TabIndex = 4;
			this.txt_Regel_05.Validated += this.txt_Regel_05_Validated;
			this.txt_Regel_04.Location = new System.Drawing.Point(40, 184);
			this.txt_Regel_04.Multiline = true;
			this.txt_Regel_04.Name = "txt_Regel_04";
			this.txt_Regel_04.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.txt_Regel_04.Size = new System.Drawing.Size(480, 50);
			this.txt_Regel_04.TabIndex = 3;
			this.txt_Regel_04.Validated += this.txt_Regel_04_Validated;
			this.txt_Regel_03.Location = new System.Drawing.Point(40, 129);
			this.txt_Regel_03.Multiline = true;
			this.txt_Regel_03.Name = "txt_Regel_03";
			this.txt_Regel_03.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.txt_Regel_03.Size = new System.Drawing.Size(480, 50);
			this.txt_Regel_03.TabIndex = 2;
			this.txt_Regel_03.Validated += this.txt_Regel_03_Validated;
			this.lbl_Regel_05.Location = new System.Drawing.Point(16, 251);
			this.lbl_Regel_05.Name = "lbl_Regel_05";
			this.lbl_Regel_05.Size = new System.Drawing.Size(20, 20);
			this.lbl_Regel_05.TabIndex = 76;
			this.lbl_Regel_05.Text = "5";
			this.lbl_Regel_04.Location = new System.Drawing.Point(16, 196);
			this.lbl_Regel_04.Name = "lbl_Regel_04";
			this.lbl_Regel_04.Size = new System.Drawing.Size(20, 20);
			this.lbl_Regel_04.TabIndex = 75;
			this.lbl_Regel_04.Text = "4";
			this.lbl_Regel_03.Location = new System.Drawing.Point(16, 141);
			this.lbl_Regel_03.Name = "lbl_Regel_03";
			this.lbl_Regel_03.Size = new System.Drawing.Size(20, 20);
			this.lbl_Regel_03.TabIndex = 74;
			this.lbl_Regel_03.Text = "3";
			this.lbl_Regel_02.Location = new System.Drawing.Point(16, 86);
			this.lbl_Regel_02.Name = "lbl_Regel_02";
			this.lbl_Regel_02.Size = new System.Drawing.Size(20, 20);
			this.lbl_Regel_02.TabIndex = 73;
			this.lbl_Regel_02.Text = "2";
			this.lbl_Regel_01.Location = new System.Drawing.Point(16, 32);
			this.lbl_Regel_01.Name = "lbl_Regel_01";
			this.lbl_Regel_01.Size = new System.Drawing.Size(20, 20);
			this.lbl_Regel_01.TabIndex = 72;
			this.lbl_Regel_01.Text = "1";
			this.txt_Regel_02.Location = new System.Drawing.Point(40, 74);
			this.txt_Regel_02.Multiline = true;
			this.txt_Regel_02.Name = "txt_Regel_02";
			this.txt_Regel_02.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.txt_Regel_02.Size = new System.Drawing.Size(480, 50);
			this.txt_Regel_02.TabIndex = 1;
			this.txt_Regel_02.Validated += this.txt_Regel_02_Validated;
			this.txt_Regel_01.Location = new System.Drawing.Point(40, 20);
			this.txt_Regel_01.Multiline = true;
			this.txt_Regel_01.Name = "txt_Regel_01";
			this.txt_Regel_01.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.txt_Regel_01.Size = new System.Drawing.Size(480, 50);
			this.txt_Regel_01.TabIndex = 0;
			this.txt_Regel_01.Validated += this.txt_Regel_01_Validated;
			this.GroupBox1.Controls.Add(this.Label3);
			this.GroupBox1.Controls.Add(this.Label2);
			this.GroupBox1.Controls.Add(this.Label1);
			this.GroupBox1.Controls.Add(this.txt_Regel_07);
			this.GroupBox1.Controls.Add(this.txt_Regel_06);
			this.GroupBox1.Controls.Add(this.txt_Regel_05);
			this.GroupBox1.Controls.Add(this.txt_Regel_04);
			this.GroupBox1.Controls.Add(this.txt_Regel_03);
			this.GroupBox1.Controls.Add(this.txt_Regel_02);
			this.GroupBox1.Controls.Add(this.txt_Regel_01);
			this.GroupBox1.Controls.Add(this.lbl_Regel_07);
			this.GroupBox1.Controls.Add(this.lbl_Regel_06);
			this.GroupBox1.Controls.Add(this.lbl_Regel_05);
			this.GroupBox1.Controls.Add(this.lbl_Regel_04);
			this.GroupBox1.Controls.Add(this.lbl_Regel_03);
			this.GroupBox1.Controls.Add(this.lbl_Regel_02);
			this.GroupBox1.Controls.Add(this.lbl_Regel_01);
			this.GroupBox1.Location = new System.Drawing.Point(12, 12);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(658, 488);
			this.GroupBox1.TabIndex = 1;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "Die 7 goldenen BU-Regeln";
			this.lbl_Regel_07.Location = new System.Drawing.Point(16, 361);
			this.lbl_Regel_07.Name = "lbl_Regel_07";
			this.lbl_Regel_07.Size = new System.Drawing.Size(20, 20);
			this.lbl_Regel_07.TabIndex = 78;
			this.lbl_Regel_07.Text = "7";
			this.lbl_Regel_06.Location = new System.Drawing.Point(16, 306);
			this.lbl_Regel_06.Name = "lbl_Regel_06";
			this.lbl_Regel_06.Size = new System.Drawing.Size(20, 20);
			this.lbl_Regel_06.TabIndex = 77;
			this.lbl_Regel_06.Text = "6";
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.GroupBox1);
			this.Name = "BURegeln";
			this.Size = new System.Drawing.Size(673, 519);
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			this.ResumeLayout(false);
		}
	}
}
