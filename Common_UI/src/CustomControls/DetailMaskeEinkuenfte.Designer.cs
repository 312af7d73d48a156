using Common_UI.Components.Input;
namespace Common_UI.CustomControls
{
	partial class DetailMaskeEinkuenfte : Common_UI.ApplicationImplementation.Base.UIBasisControl
	{
		/// <summary> 
		/// Erforderliche Designervariable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;


		#region Vom Komponenten-Designer generierter Code

		/// <summary> 
		/// Erforderliche Methode für die Designerunterstützung. 
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			this.btnMinijobRechner = new Common_UI.ButtonControls.CalcButton();
			this.btnMiniJobInfo = new Common_UI.ButtonControls.InfoButton();
			this.btnInfoBruttoAktuell = new Common_UI.ButtonControls.InfoButton();
			this.neMiniJobGehalt = new Common_UI.Components.Input.CurrencyInput();
			this.lblMiniJob = new Infragistics.Win.Misc.UltraLabel();
			this.btnInfoEinkuenfteSelbstaendig = new Common_UI.ButtonControls.InfoButton();
			this.btnInfoWeitereEinkuenfte = new Common_UI.ButtonControls.InfoButton();
			this.btnInfoHeutigeMieteinnahmen = new Common_UI.ButtonControls.InfoButton();
			this.btnInfoZinseinnahmen = new Common_UI.ButtonControls.InfoButton();
			this.btnBruttoAktJahr = new Common_UI.ButtonControls.CalcButton();
			this.neWeitereEinkuenfte = new Common_UI.Components.Input.CurrencyInput();
			this.neHeutigeMieteinnahmen = new Common_UI.Components.Input.CurrencyInput();
			this.neZinsEinnahmen = new Common_UI.Components.Input.CurrencyInput();
			this.neEinkuenfteSelbstaendig = new Common_UI.Components.Input.CurrencyInput();
			this.Label3 = new Infragistics.Win.Misc.UltraLabel();
			this.neJahresBruttolohn = new Common_UI.Components.Input.CurrencyInput();
			this.Label71 = new Infragistics.Win.Misc.UltraLabel();
			this.lblWeiterEVI = new Infragistics.Win.Misc.UltraLabel();
			this.lblBruttoVI = new Infragistics.Win.Misc.UltraLabel();
			this.Label70 = new Infragistics.Win.Misc.UltraLabel();
			this.btnWeiterEinkuenfteRechner = new Common_UI.ButtonControls.CalcButton();
			((System.ComponentModel.ISupportInitialize)(this.neMiniJobGehalt)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neWeitereEinkuenfte)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neHeutigeMieteinnahmen)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neZinsEinnahmen)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinkuenfteSelbstaendig)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neJahresBruttolohn)).BeginInit();
			this.SuspendLayout();
			// 
			// btnMinijobRechner
			// 
			this.btnMinijobRechner.BackColor = System.Drawing.Color.Blue;
			this.btnMinijobRechner.ForeColor = System.Drawing.Color.Blue;
			this.btnMinijobRechner.Location = new System.Drawing.Point(237, 35);
			this.btnMinijobRechner.Name = "btnMinijobRechner";
			this.btnMinijobRechner.Size = new System.Drawing.Size(22, 22);
			this.btnMinijobRechner.TabIndex = 336;
			this.btnMinijobRechner.TabStop = false;
			this.btnMinijobRechner.Tag = "calcButton";
			this.btnMinijobRechner.Click += new System.EventHandler(this.btnMinijobRechner_Click);
			// 
			// btnMiniJobInfo
			// 
			this.btnMiniJobInfo.BackColor = System.Drawing.Color.Red;
			this.btnMiniJobInfo.ForeColor = System.Drawing.Color.Red;
			this.btnMiniJobInfo.Location = new System.Drawing.Point(266, 35);
			this.btnMiniJobInfo.Name = "btnMiniJobInfo";
			this.btnMiniJobInfo.Size = new System.Drawing.Size(22, 22);
			this.btnMiniJobInfo.TabIndex = 335;
			this.btnMiniJobInfo.TabStop = false;
			this.btnMiniJobInfo.Tag = "infoButton";
			this.btnMiniJobInfo.Click += new System.EventHandler(this.btnMiniJobInfo_Click);
			// 
			// btnInfoBruttoAktuell
			// 
			this.btnInfoBruttoAktuell.BackColor = System.Drawing.Color.Red;
			this.btnInfoBruttoAktuell.ForeColor = System.Drawing.Color.Red;
			this.btnInfoBruttoAktuell.Location = new System.Drawing.Point(266, 0);
			this.btnInfoBruttoAktuell.Name = "btnInfoBruttoAktuell";
			this.btnInfoBruttoAktuell.Size = new System.Drawing.Size(22, 22);
			this.btnInfoBruttoAktuell.TabIndex = 334;
			this.btnInfoBruttoAktuell.TabStop = false;
			this.btnInfoBruttoAktuell.Tag = "infoButton";
			this.btnInfoBruttoAktuell.Click += new System.EventHandler(this.btnInfoBruttoAktuell_Click);
			// 
			// neMiniJobGehalt
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neMiniJobGehalt.Appearance = appearance3;
			this.neMiniJobGehalt.AutoSize = false;
			this.neMiniJobGehalt.Location = new System.Drawing.Point(296, 35);
			this.neMiniJobGehalt.Name = "neMiniJobGehalt";
			this.neMiniJobGehalt.PromptChar = ' ';
			this.neMiniJobGehalt.Size = new System.Drawing.Size(96, 22);
			this.neMiniJobGehalt.TabIndex = 2;
			this.neMiniJobGehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neMiniJobGehalt.Validated += new System.EventHandler(this.neMiniJobGehalt_Validated);
			// 
			// lblMiniJob
			// 
			this.lblMiniJob.Location = new System.Drawing.Point(3, 35);
			this.lblMiniJob.Name = "lblMiniJob";
			this.lblMiniJob.Size = new System.Drawing.Size(192, 22);
			this.lblMiniJob.TabIndex = 328;
			this.lblMiniJob.Text = "Minijobgehalt p.a.";
			// 
			// btnInfoEinkuenfteSelbstaendig
			// 
			this.btnInfoEinkuenfteSelbstaendig.BackColor = System.Drawing.Color.Red;
			this.btnInfoEinkuenfteSelbstaendig.ForeColor = System.Drawing.Color.Red;
			this.btnInfoEinkuenfteSelbstaendig.Location = new System.Drawing.Point(266, 70);
			this.btnInfoEinkuenfteSelbstaendig.Name = "btnInfoEinkuenfteSelbstaendig";
			this.btnInfoEinkuenfteSelbstaendig.Size = new System.Drawing.Size(22, 22);
			this.btnInfoEinkuenfteSelbstaendig.TabIndex = 333;
			this.btnInfoEinkuenfteSelbstaendig.TabStop = false;
			this.btnInfoEinkuenfteSelbstaendig.Tag = "infoButton";
			this.btnInfoEinkuenfteSelbstaendig.Click += new System.EventHandler(this.btnInfoEinkuenfteSelbstaendig_Click);
			// 
			// btnInfoWeitereEinkuenfte
			// 
			this.btnInfoWeitereEinkuenfte.BackColor = System.Drawing.Color.Red;
			this.btnInfoWeitereEinkuenfte.ForeColor = System.Drawing.Color.Red;
			this.btnInfoWeitereEinkuenfte.Location = new System.Drawing.Point(266, 175);
			this.btnInfoWeitereEinkuenfte.Name = "btnInfoWeitereEinkuenfte";
			this.btnInfoWeitereEinkuenfte.Size = new System.Drawing.Size(22, 22);
			this.btnInfoWeitereEinkuenfte.TabIndex = 332;
			this.btnInfoWeitereEinkuenfte.TabStop = false;
			this.btnInfoWeitereEinkuenfte.Tag = "infoButton";
			this.btnInfoWeitereEinkuenfte.Click += new System.EventHandler(this.btnInfoWeitereEinkuenfte_Click);
			// 
			// btnInfoHeutigeMieteinnahmen
			// 
			this.btnInfoHeutigeMieteinnahmen.BackColor = System.Drawing.Color.Red;
			this.btnInfoHeutigeMieteinnahmen.ForeColor = System.Drawing.Color.Red;
			this.btnInfoHeutigeMieteinnahmen.Location = new System.Drawing.Point(266, 140);
			this.btnInfoHeutigeMieteinnahmen.Name = "btnInfoHeutigeMieteinnahmen";
			this.btnInfoHeutigeMieteinnahmen.Size = new System.Drawing.Size(22, 22);
			this.btnInfoHeutigeMieteinnahmen.TabIndex = 331;
			this.btnInfoHeutigeMieteinnahmen.TabStop = false;
			this.btnInfoHeutigeMieteinnahmen.Tag = "infoButton";
			this.btnInfoHeutigeMieteinnahmen.Click += new System.EventHandler(this.btnInfoHeutigeMieteinnahmen_Click);
			// 
			// btnInfoZinseinnahmen
			// 
			this.btnInfoZinseinnahmen.BackColor = System.Drawing.Color.Red;
			this.btnInfoZinseinnahmen.ForeColor = System.Drawing.Color.Red;
			this.btnInfoZinseinnahmen.Location = new System.Drawing.Point(266, 105);
			this.btnInfoZinseinnahmen.Name = "btnInfoZinseinnahmen";
			this.btnInfoZinseinnahmen.Size = new System.Drawing.Size(22, 22);
			this.btnInfoZinseinnahmen.TabIndex = 330;
			this.btnInfoZinseinnahmen.TabStop = false;
			this.btnInfoZinseinnahmen.Tag = "infoButton";
			this.btnInfoZinseinnahmen.Click += new System.EventHandler(this.btnInfoZinseinnahmen_Click);
			// 
			// btnBruttoAktJahr
			// 
			this.btnBruttoAktJahr.BackColor = System.Drawing.Color.Blue;
			this.btnBruttoAktJahr.ForeColor = System.Drawing.Color.Blue;
			this.btnBruttoAktJahr.Location = new System.Drawing.Point(237, 0);
			this.btnBruttoAktJahr.Name = "btnBruttoAktJahr";
			this.btnBruttoAktJahr.Size = new System.Drawing.Size(22, 22);
			this.btnBruttoAktJahr.TabIndex = 329;
			this.btnBruttoAktJahr.TabStop = false;
			this.btnBruttoAktJahr.Tag = "calcButton";
			this.btnBruttoAktJahr.Click += new System.EventHandler(this.btnBruttoAktJahr_Click);
			// 
			// neWeitereEinkuenfte
			// 
			appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neWeitereEinkuenfte.Appearance = appearance1;
			this.neWeitereEinkuenfte.AutoSize = false;
			this.neWeitereEinkuenfte.Location = new System.Drawing.Point(296, 175);
			this.neWeitereEinkuenfte.Name = "neWeitereEinkuenfte";
			this.neWeitereEinkuenfte.PromptChar = ' ';
			this.neWeitereEinkuenfte.Size = new System.Drawing.Size(96, 22);
			this.neWeitereEinkuenfte.TabIndex = 6;
			this.neWeitereEinkuenfte.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neWeitereEinkuenfte.Validated += new System.EventHandler(this.neWeitereEinkuenfte_Validated);
			// 
			// neHeutigeMieteinnahmen
			// 
			appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neHeutigeMieteinnahmen.Appearance = appearance9;
			this.neHeutigeMieteinnahmen.AutoSize = false;
			this.neHeutigeMieteinnahmen.Location = new System.Drawing.Point(296, 140);
			this.neHeutigeMieteinnahmen.MaskInput = "{currency:-9.2}";
			this.neHeutigeMieteinnahmen.Name = "neHeutigeMieteinnahmen";
			this.neHeutigeMieteinnahmen.PromptChar = ' ';
			this.neHeutigeMieteinnahmen.Size = new System.Drawing.Size(96, 22);
			this.neHeutigeMieteinnahmen.TabIndex = 5;
			this.neHeutigeMieteinnahmen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neHeutigeMieteinnahmen.Validated += new System.EventHandler(this.neHeutigeMieteinnahmen_Validated);
			// 
			// neZinsEinnahmen
			// 
			appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neZinsEinnahmen.Appearance = appearance13;
			this.neZinsEinnahmen.AutoSize = false;
			this.neZinsEinnahmen.Location = new System.Drawing.Point(296, 105);
			this.neZinsEinnahmen.Name = "neZinsEinnahmen";
			this.neZinsEinnahmen.PromptChar = ' ';
			this.neZinsEinnahmen.Size = new System.Drawing.Size(96, 22);
			this.neZinsEinnahmen.TabIndex = 4;
			this.neZinsEinnahmen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neZinsEinnahmen.Validated += new System.EventHandler(this.neZinsEinnahmen_Validated);
			// 
			// neEinkuenfteSelbstaendig
			// 
			appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinkuenfteSelbstaendig.Appearance = appearance7;
			this.neEinkuenfteSelbstaendig.AutoSize = false;
			this.neEinkuenfteSelbstaendig.Location = new System.Drawing.Point(296, 70);
			this.neEinkuenfteSelbstaendig.Name = "neEinkuenfteSelbstaendig";
			this.neEinkuenfteSelbstaendig.PromptChar = ' ';
			this.neEinkuenfteSelbstaendig.Size = new System.Drawing.Size(96, 22);
			this.neEinkuenfteSelbstaendig.TabIndex = 3;
			this.neEinkuenfteSelbstaendig.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neEinkuenfteSelbstaendig.Validated += new System.EventHandler(this.neEinkuenfteSelbstaendig_Validated);
			// 
			// Label3
			// 
			this.Label3.Location = new System.Drawing.Point(3, 105);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(262, 22);
			this.Label3.TabIndex = 327;
			this.Label3.Text = "Zinseinnahmen/Dividenden p.a.";
			// 
			// neJahresBruttolohn
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neJahresBruttolohn.Appearance = appearance2;
			this.neJahresBruttolohn.AutoSize = false;
			this.neJahresBruttolohn.Location = new System.Drawing.Point(296, 0);
			this.neJahresBruttolohn.Name = "neJahresBruttolohn";
			this.neJahresBruttolohn.PromptChar = ' ';
			this.neJahresBruttolohn.Size = new System.Drawing.Size(96, 22);
			this.neJahresBruttolohn.TabIndex = 1;
			this.neJahresBruttolohn.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
			this.neJahresBruttolohn.Validated += new System.EventHandler(this.neJahresBruttolohn_Validated);
			// 
			// Label71
			// 
			this.Label71.Location = new System.Drawing.Point(3, 140);
			this.Label71.Name = "Label71";
			this.Label71.Size = new System.Drawing.Size(192, 22);
			this.Label71.TabIndex = 326;
			this.Label71.Text = "Mieteinkünfte p.a.";
			// 
			// lblWeiterEVI
			// 
			this.lblWeiterEVI.Location = new System.Drawing.Point(3, 70);
			this.lblWeiterEVI.Name = "lblWeiterEVI";
			this.lblWeiterEVI.Size = new System.Drawing.Size(266, 22);
			this.lblWeiterEVI.TabIndex = 324;
			this.lblWeiterEVI.Text = "selbständige/gewerbliche Einkünfte p.a.";
			// 
			// lblBruttoVI
			// 
			this.lblBruttoVI.Location = new System.Drawing.Point(3, 0);
			this.lblBruttoVI.Name = "lblBruttoVI";
			this.lblBruttoVI.Size = new System.Drawing.Size(202, 22);
			this.lblBruttoVI.TabIndex = 323;
			this.lblBruttoVI.Text = "Bruttogehalt p.a.";
			// 
			// Label70
			// 
			this.Label70.Location = new System.Drawing.Point(3, 175);
			this.Label70.Name = "Label70";
			this.Label70.Size = new System.Drawing.Size(192, 22);
			this.Label70.TabIndex = 325;
			this.Label70.Text = "weitere Einnahmen p.a.";
			// 
			// btnWeiterEinkuenfteRechner
			// 
			this.btnWeiterEinkuenfteRechner.BackColor = System.Drawing.Color.Blue;
			this.btnWeiterEinkuenfteRechner.ForeColor = System.Drawing.Color.Blue;
			this.btnWeiterEinkuenfteRechner.Location = new System.Drawing.Point(237, 175);
			this.btnWeiterEinkuenfteRechner.Name = "btnWeiterEinkuenfteRechner";
			this.btnWeiterEinkuenfteRechner.Size = new System.Drawing.Size(22, 22);
			this.btnWeiterEinkuenfteRechner.TabIndex = 337;
			this.btnWeiterEinkuenfteRechner.TabStop = false;
			this.btnWeiterEinkuenfteRechner.Tag = "calcButton";
			this.btnWeiterEinkuenfteRechner.Click += new System.EventHandler(this.btnWeiterEinkuenfteRechner_Click);
			// 
			// DetailMaskeEinkuenfte
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.btnWeiterEinkuenfteRechner);
			this.Controls.Add(this.btnMinijobRechner);
			this.Controls.Add(this.btnMiniJobInfo);
			this.Controls.Add(this.btnInfoBruttoAktuell);
			this.Controls.Add(this.neMiniJobGehalt);
			this.Controls.Add(this.lblMiniJob);
			this.Controls.Add(this.btnInfoEinkuenfteSelbstaendig);
			this.Controls.Add(this.btnInfoWeitereEinkuenfte);
			this.Controls.Add(this.btnInfoHeutigeMieteinnahmen);
			this.Controls.Add(this.btnInfoZinseinnahmen);
			this.Controls.Add(this.btnBruttoAktJahr);
			this.Controls.Add(this.neWeitereEinkuenfte);
			this.Controls.Add(this.neHeutigeMieteinnahmen);
			this.Controls.Add(this.neZinsEinnahmen);
			this.Controls.Add(this.neEinkuenfteSelbstaendig);
			this.Controls.Add(this.Label3);
			this.Controls.Add(this.neJahresBruttolohn);
			this.Controls.Add(this.Label71);
			this.Controls.Add(this.lblWeiterEVI);
			this.Controls.Add(this.lblBruttoVI);
			this.Controls.Add(this.Label70);
			this.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Name = "DetailMaskeEinkuenfte";
			this.Size = new System.Drawing.Size(394, 207);
			((System.ComponentModel.ISupportInitialize)(this.neMiniJobGehalt)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neWeitereEinkuenfte)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neHeutigeMieteinnahmen)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neZinsEinnahmen)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinkuenfteSelbstaendig)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neJahresBruttolohn)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion
		private Common_UI.Components.Input.CurrencyInput neMiniJobGehalt;
		private Common_UI.Components.Input.CurrencyInput neJahresBruttolohn;
		private Common_UI.Components.Input.CurrencyInput neWeitereEinkuenfte;
		private Common_UI.Components.Input.CurrencyInput neHeutigeMieteinnahmen;
		private Common_UI.Components.Input.CurrencyInput neZinsEinnahmen;
		private Common_UI.Components.Input.CurrencyInput neEinkuenfteSelbstaendig;
		private Common_UI.ButtonControls.InfoButton btnInfoEinkuenfteSelbstaendig;

		private Common_UI.ButtonControls.CalcButton btnMinijobRechner;
		private Common_UI.ButtonControls.InfoButton btnMiniJobInfo;
		private Common_UI.ButtonControls.InfoButton btnInfoBruttoAktuell;
		private Infragistics.Win.Misc.UltraLabel lblMiniJob;
		private Common_UI.ButtonControls.InfoButton btnInfoWeitereEinkuenfte;
		private Common_UI.ButtonControls.InfoButton btnInfoHeutigeMieteinnahmen;
		private Common_UI.ButtonControls.InfoButton btnInfoZinseinnahmen;
		private Common_UI.ButtonControls.CalcButton btnBruttoAktJahr;
		private Infragistics.Win.Misc.UltraLabel Label3;
		private Infragistics.Win.Misc.UltraLabel Label71;
		private Infragistics.Win.Misc.UltraLabel lblWeiterEVI;
		private Infragistics.Win.Misc.UltraLabel lblBruttoVI;
		private Infragistics.Win.Misc.UltraLabel Label70;
		private Common_UI.ButtonControls.CalcButton btnWeiterEinkuenfteRechner;
	}
}
