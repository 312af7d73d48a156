using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Common_UI;
using Common_UI.Einstellungen;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinGrid.ExcelExport;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.UltraWinTabControl;

namespace Common_UI.Einstellungen.Bezeichnungen
{
	public partial class Bezeichnungen : UIBasisControl
    {
		//Bezeichnungen overrides dispose to clean up the component list.
		protected override void Dispose (bool disposing)
		{
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		//Required by the Windows Form Designer
		private IContainer components;
		
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		internal UltraLabel Label4;
		internal UltraLabel Label3;
		internal UltraLabel Label2;
		internal UltraTextEditor Chance3;
		internal UltraTextEditor Bezeichnung3;
		internal UltraTextEditor Risiko2;
		internal UltraTextEditor Chance2;
		internal UltraTextEditor Bezeichnung2;
		internal UltraTextEditor Risiko1;
		internal UltraTextEditor Chance1;
		internal UltraTextEditor Bezeichnung1;
		internal UltraLabel Label28;
		internal UltraLabel Label27;
		internal UltraLabel Label26;
		internal UltraLabel Label25;
		internal UltraLabel Label24;
		internal UltraLabel Label23;
		internal UltraLabel Label22;
		internal UltraLabel Label1;
		internal UltraTextEditor Risiko5;
		internal UltraTextEditor Chance5;
		internal UltraTextEditor Bezeichnung5;
		internal UltraLabel Label17;
		internal UltraTextEditor Risiko4;
		internal UltraTextEditor Chance4;
		internal UltraTextEditor Bezeichnung4;
		internal UltraTextEditor Risiko3;
		
		[DebuggerStepThrough()]private void InitializeComponent()
		{
			this.Label4 = new UltraLabel();
			this.Label3 = new UltraLabel();
			this.Label2 = new UltraLabel();
			this.Chance3 = new UltraTextEditor();
			this.Bezeichnung3 = new UltraTextEditor();
			this.Risiko2 = new UltraTextEditor();
			this.Chance2 = new UltraTextEditor();
			this.Bezeichnung2 = new UltraTextEditor();
			this.Risiko1 = new UltraTextEditor();
			this.Chance1 = new UltraTextEditor();
			this.Bezeichnung1 = new UltraTextEditor();
			this.Label28 = new UltraLabel();
			this.Label27 = new UltraLabel();
			this.Label26 = new UltraLabel();
			this.Label25 = new UltraLabel();
			this.Label24 = new UltraLabel();
			this.Label23 = new UltraLabel();
			this.Label22 = new UltraLabel();
			this.Label1 = new UltraLabel();
			this.Risiko5 = new UltraTextEditor();
			this.Chance5 = new UltraTextEditor();
			this.Bezeichnung5 = new UltraTextEditor();
			this.Label17 = new UltraLabel();
			this.Risiko4 = new UltraTextEditor();
			this.Chance4 = new UltraTextEditor();
			this.Bezeichnung4 = new UltraTextEditor();
			this.Risiko3 = new UltraTextEditor();
			this.SuspendLayout();
			// 
			// Label4
			// 
			this.Label4.Location = new Point(8, 308);
			this.Label4.Name = "Label4";
			this.Label4.Size = new Size(562, 32);
			this.Label4.TabIndex = 238;
			this.Label4.Text = "Bei der Altersvorsorge-Planung werden die hinterlegten Anlagestrategien sowie die" +
    " Chancen und Risiken auf der Maske Anlagewünsche ausgewiesen.";
			// 
			// Label3
			// 
			this.Label3.Location = new Point(8, 268);
			this.Label3.Name = "Label3";
			this.Label3.Size = new Size(562, 32);
			this.Label3.TabIndex = 237;
			this.Label3.Text = "Hier können Sie die Bezeichnungen der verschiedenen Anlagestrategien und die dami" +
    "t verbundenen Risiken und Chancen entsprechend Ihrer persönlichen Philosophie h" +
    "interlegen.";
			// 
			// Label2
			// 
			this.Label2.Location = new Point(8, 248);
			this.Label2.Name = "Label2";
			this.Label2.Size = new Size(240, 20);
			this.Label2.TabIndex = 236;
			this.Label2.Text = "Hinweis zu den Bezeichnungen:";
			// 
			// Chance3
			// 
			this.Chance3.Location = new Point(233, 125);
			this.Chance3.Name = "Chance3";
			this.Chance3.Size = new Size(258, 22);
			this.Chance3.TabIndex = 219;
			this.Chance3.Validated += new EventHandler(this.Chance3_Validated);
			// 
			// Bezeichnung3
			// 
			this.Bezeichnung3.Location = new Point(64, 125);
			this.Bezeichnung3.MaxLength = 21;
			this.Bezeichnung3.Name = "Bezeichnung3";
			this.Bezeichnung3.Size = new Size(163, 22);
			this.Bezeichnung3.TabIndex = 218;
			this.Bezeichnung3.Validated += new EventHandler(this.Bezeichnung3_Validated);
			// 
			// Risiko2
			// 
			this.Risiko2.Location = new Point(498, 85);
			this.Risiko2.Name = "Risiko2";
			this.Risiko2.Size = new Size(306, 22);
			this.Risiko2.TabIndex = 217;
			this.Risiko2.Validated += new EventHandler(this.Risiko2_Validated);
			// 
			// Chance2
			// 
			this.Chance2.Location = new Point(233, 85);
			this.Chance2.Name = "Chance2";
			this.Chance2.Size = new Size(258, 22);
			this.Chance2.TabIndex = 216;
			this.Chance2.Validated += new EventHandler(this.Chance2_Validated);
			// 
			// Bezeichnung2
			// 
			this.Bezeichnung2.Location = new Point(64, 85);
			this.Bezeichnung2.MaxLength = 21;
			this.Bezeichnung2.Name = "Bezeichnung2";
			this.Bezeichnung2.Size = new Size(163, 22);
			this.Bezeichnung2.TabIndex = 215;
			this.Bezeichnung2.Validated += new EventHandler(this.Bezeichnung2_Validated);
			// 
			// Risiko1
			// 
			this.Risiko1.Location = new Point(498, 45);
			this.Risiko1.Name = "Risiko1";
			this.Risiko1.Size = new Size(306, 22);
			this.Risiko1.TabIndex = 214;
			this.Risiko1.Validated += new EventHandler(this.Risiko1_Validated);
			// 
			// Chance1
			// 
			this.Chance1.Location = new Point(233, 45);
			this.Chance1.Name = "Chance1";
			this.Chance1.Size = new Size(258, 22);
			this.Chance1.TabIndex = 213;
			this.Chance1.Validated += new EventHandler(this.Chance1_Validated);
			// 
			// Bezeichnung1
			// 
			this.Bezeichnung1.Location = new Point(64, 45);
			this.Bezeichnung1.MaxLength = 21;
			this.Bezeichnung1.Name = "Bezeichnung1";
			this.Bezeichnung1.Size = new Size(163, 22);
			this.Bezeichnung1.TabIndex = 212;
			this.Bezeichnung1.Validated += new EventHandler(this.Bezeichnung1_Validated);
			// 
			// Label28
			// 
			this.Label28.Location = new Point(16, 165);
			this.Label28.Name = "Label28";
			this.Label28.Size = new Size(24, 20);
			this.Label28.TabIndex = 234;
			this.Label28.Text = "4";
			// 
			// Label27
			// 
			this.Label27.Location = new Point(16, 125);
			this.Label27.Name = "Label27";
			this.Label27.Size = new Size(24, 20);
			this.Label27.TabIndex = 233;
			this.Label27.Text = "3";
			// 
			// Label26
			// 
			this.Label26.Location = new Point(16, 85);
			this.Label26.Name = "Label26";
			this.Label26.Size = new Size(24, 20);
			this.Label26.TabIndex = 232;
			this.Label26.Text = "2";
			// 
			// Label25
			// 
			this.Label25.Location = new Point(8, 13);
			this.Label25.Name = "Label25";
			this.Label25.Size = new Size(50, 20);
			this.Label25.TabIndex = 231;
			this.Label25.Text = "Klasse";
			// 
			// Label24
			// 
			this.Label24.Location = new Point(64, 13);
			this.Label24.Name = "Label24";
			this.Label24.Size = new Size(112, 20);
			this.Label24.TabIndex = 230;
			this.Label24.Text = "Anlagestrategie";
			// 
			// Label23
			// 
			this.Label23.Location = new Point(233, 13);
			this.Label23.Name = "Label23";
			this.Label23.Size = new Size(192, 20);
			this.Label23.TabIndex = 229;
			this.Label23.Text = "Chancen";
			// 
			// Label22
			// 
			this.Label22.Location = new Point(498, 13);
			this.Label22.Name = "Label22";
			this.Label22.Size = new Size(168, 20);
			this.Label22.TabIndex = 228;
			this.Label22.Text = "Risiken";
			// 
			// Label1
			// 
			this.Label1.Location = new Point(16, 45);
			this.Label1.Name = "Label1";
			this.Label1.Size = new Size(24, 20);
			this.Label1.TabIndex = 227;
			this.Label1.Text = "1";
			// 
			// Risiko5
			// 
			this.Risiko5.Location = new Point(498, 205);
			this.Risiko5.Name = "Risiko5";
			this.Risiko5.Size = new Size(306, 22);
			this.Risiko5.TabIndex = 226;
			this.Risiko5.Validated += new EventHandler(this.Risiko5_Validated);
			// 
			// Chance5
			// 
			this.Chance5.Location = new Point(233, 205);
			this.Chance5.Name = "Chance5";
			this.Chance5.Size = new Size(258, 22);
			this.Chance5.TabIndex = 225;
			this.Chance5.Validated += new EventHandler(this.Chance5_Validated);
			// 
			// Bezeichnung5
			// 
			this.Bezeichnung5.Location = new Point(64, 205);
			this.Bezeichnung5.MaxLength = 21;
			this.Bezeichnung5.Name = "Bezeichnung5";
			this.Bezeichnung5.Size = new Size(163, 22);
			this.Bezeichnung5.TabIndex = 224;
			this.Bezeichnung5.Validated += new EventHandler(this.Bezeichnung5_Validated);
			// 
			// Label17
			// 
			this.Label17.Location = new Point(16, 205);
			this.Label17.Name = "Label17";
			this.Label17.Size = new Size(24, 20);
			this.Label17.TabIndex = 235;
			this.Label17.Text = "5";
			// 
			// Risiko4
			// 
			this.Risiko4.Location = new Point(498, 165);
			this.Risiko4.Name = "Risiko4";
			this.Risiko4.Size = new Size(306, 22);
			this.Risiko4.TabIndex = 223;
			this.Risiko4.Validated += new EventHandler(this.Risiko4_Validated);
			// 
			// Chance4
			// 
			this.Chance4.Location = new Point(233, 165);
			this.Chance4.Name = "Chance4";
			this.Chance4.Size = new Size(258, 22);
			this.Chance4.TabIndex = 222;
			this.Chance4.Validated += new EventHandler(this.Chance4_Validated);
			// 
			// Bezeichnung4
			// 
			this.Bezeichnung4.Location = new Point(64, 165);
			this.Bezeichnung4.MaxLength = 21;
			this.Bezeichnung4.Name = "Bezeichnung4";
			this.Bezeichnung4.Size = new Size(163, 22);
			this.Bezeichnung4.TabIndex = 221;
			this.Bezeichnung4.Validated += new EventHandler(this.Bezeichnung4_Validated);
			// 
			// Risiko3
			// 
			this.Risiko3.Location = new Point(498, 125);
			this.Risiko3.Name = "Risiko3";
			this.Risiko3.Size = new Size(306, 22);
			this.Risiko3.TabIndex = 220;
			this.Risiko3.Validated += new EventHandler(this.Risiko3_Validated);
			// 
			// Bezeichnungen
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.Label4);
			this.Controls.Add(this.Label3);
			this.Controls.Add(this.Label2);
			this.Controls.Add(this.Chance3);
			this.Controls.Add(this.Bezeichnung3);
			this.Controls.Add(this.Risiko2);
			this.Controls.Add(this.Chance2);
			this.Controls.Add(this.Bezeichnung2);
			this.Controls.Add(this.Risiko1);
			this.Controls.Add(this.Chance1);
			this.Controls.Add(this.Bezeichnung1);
			this.Controls.Add(this.Label28);
			this.Controls.Add(this.Label27);
			this.Controls.Add(this.Label26);
			this.Controls.Add(this.Label25);
			this.Controls.Add(this.Label24);
			this.Controls.Add(this.Label23);
			this.Controls.Add(this.Label22);
			this.Controls.Add(this.Label1);
			this.Controls.Add(this.Risiko5);
			this.Controls.Add(this.Chance5);
			this.Controls.Add(this.Bezeichnung5);
			this.Controls.Add(this.Label17);
			this.Controls.Add(this.Risiko4);
			this.Controls.Add(this.Chance4);
			this.Controls.Add(this.Bezeichnung4);
			this.Controls.Add(this.Risiko3);
			this.Name = "Bezeichnungen";
			this.Size = new Size(816, 352);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
    }
}
