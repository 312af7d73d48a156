/*
 * Shows the visual style object returned by ConfigManager in a PropertyGrid, which edits that
 * object's properties directly. Übernehmen asks the owning MainFrame to apply the visual style.
 * Speichern writes the object that getVisualStyle returns at click time as indented UTF-8 XML to a
 * file chosen in the save dialog. Only the MainFrame constructor fills the grid, and only when an
 * application context exists.
 */
using System;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Serialization;
using Common_Base.Application;
using Common_Base.Config;
using Common_UI.Mainframe;
using Infragistics.Win.Misc;

namespace Common_UI.Components
{
   public class CIDesigner : System.Windows.Forms.Form
   {
      /// <summary>
      /// Set only by the MainFrame constructor. With the parameterless constructor it stays null,
      /// and Übernehmen then does nothing.
      /// </summary>
      private readonly MainFrame mMainFrame;
      private System.ComponentModel.IContainer components;
      private System.Windows.Forms.PropertyGrid propertyGrid1;
      private Infragistics.Win.Misc.UltraGroupBox groupBox1;
      private System.Windows.Forms.RadioButton radioButton2;
      private System.Windows.Forms.RadioButton radioButton1;
      private Infragistics.Win.Misc.UltraButton cmdUebernehmen;
      private Infragistics.Win.Misc.UltraButton cmdClose;
      private Infragistics.Win.Misc.UltraButton cmdSave;
      private System.Windows.Forms.SaveFileDialog saveFileDialog1;
      private System.Windows.Forms.OpenFileDialog openFileDialog1;
      private UltraLabel lblUIStyleType;

      /// <summary>
      /// Builds the controls only, so the grid stays empty and the label keeps its designer text.
      /// </summary>
      public CIDesigner()
      {
         //
         // Required for Windows Form Designer support
         //
         InitializeComponent();
      }

      public CIDesigner(MainFrame mainFrame)
      {
         //
         // Required for Windows Form Designer support
         //
         InitializeComponent();
         mMainFrame = mainFrame;

         // Without an application context the grid stays empty and the label keeps "label1".
         if (AppContextProvider.getApplicationContext() != null)
         {
            propertyGrid1.SelectedObject = ConfigManager.getInstance().getVisualStyle();
            // Shows the full runtime type name of the style object, which can be a subclass of the
            // declared type.
            lblUIStyleType.Text = ConfigManager.getInstance().getVisualStyle().GetType().ToString();
         }
      }

      private void cmdClose_Click(object sender, System.EventArgs e)
      {
         Close();
      }

      private void cmdUebernehmen_Click(object sender, System.EventArgs e)
      {
         if (mMainFrame != null)
         {
            // Applying is left to the main frame. This form only passes the request on.
            mMainFrame.setVisualStyle();
         }
      }

      private void cmdSave_Click(object sender, EventArgs e)
      {
         if (saveFileDialog1.ShowDialog() == DialogResult.OK)
         {
            // The serializer is built for the runtime type, so a derived style class is written
            // with its own properties.
            var serializer =
                new XmlSerializer(ConfigManager.getInstance().getVisualStyle().GetType());
            var writer = new XmlTextWriter(saveFileDialog1.FileName, new UTF8Encoding());
            // Formatierung in Einruecken aendern.
            writer.Formatting = Formatting.Indented;
            // Serialisierungsvorgang starten.
            serializer.Serialize(writer, ConfigManager.getInstance().getVisualStyle());
            // Closing the writer flushes the XML to the file and releases it.
            writer.Close();
         }
      }

      /// <summary> 
      /// Clean up any resources being used.
      /// </summary>
      protected override void Dispose(bool disposing)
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

      #region Windows Form Designer generated code

      /// <summary>
      /// Required method for Designer support - do not modify 
      /// the contents of this method with the code editor.
      /// </summary>
      private void InitializeComponent()
      {
         this.propertyGrid1 = new System.Windows.Forms.PropertyGrid();
         this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
         this.radioButton2 = new System.Windows.Forms.RadioButton();
         this.radioButton1 = new System.Windows.Forms.RadioButton();
         this.cmdUebernehmen = new Infragistics.Win.Misc.UltraButton();
         this.cmdClose = new Infragistics.Win.Misc.UltraButton();
         this.cmdSave = new Infragistics.Win.Misc.UltraButton();
         this.saveFileDialog1 = new System.Windows.Forms.SaveFileDialog();
         this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
         this.lblUIStyleType = new Infragistics.Win.Misc.UltraLabel();
         this.groupBox1.SuspendLayout();
         this.SuspendLayout();
         // 
         // propertyGrid1
         // 
         this.propertyGrid1.Location = new System.Drawing.Point(12, 58);
         this.propertyGrid1.Name = "propertyGrid1";
         this.propertyGrid1.Size = new System.Drawing.Size(597, 529);
         this.propertyGrid1.TabIndex = 0;
         // 
         // groupBox1
         // 
         this.groupBox1.Controls.Add(this.radioButton2);
         this.groupBox1.Controls.Add(this.radioButton1);
         this.groupBox1.Location = new System.Drawing.Point(12, 12);
         this.groupBox1.Name = "groupBox1";
         this.groupBox1.Size = new System.Drawing.Size(436, 41);
         this.groupBox1.TabIndex = 1;
         this.groupBox1.TabStop = false;
         this.groupBox1.Text = "Layout bearbeiten";
         // 
         // radioButton2
         // 
         this.radioButton2.AutoSize = true;
         this.radioButton2.Location = new System.Drawing.Point(127, 18);
         this.radioButton2.Name = "radioButton2";
         this.radioButton2.Size = new System.Drawing.Size(111, 17);
         this.radioButton2.TabIndex = 1;
         this.radioButton2.Text = "Layout importieren";
         // 
         // radioButton1
         // 
         this.radioButton1.AutoSize = true;
         this.radioButton1.Checked = true;
         this.radioButton1.Location = new System.Drawing.Point(6, 18);
         this.radioButton1.Name = "radioButton1";
         this.radioButton1.Size = new System.Drawing.Size(102, 17);
         this.radioButton1.TabIndex = 0;
         this.radioButton1.TabStop = true;
         this.radioButton1.Text = "aktuelles Layout";
         // 
         // cmdUebernehmen
         // 
         this.cmdUebernehmen.Location = new System.Drawing.Point(552, 598);
         this.cmdUebernehmen.Name = "cmdUebernehmen";
         this.cmdUebernehmen.Size = new System.Drawing.Size(91, 23);
         this.cmdUebernehmen.TabIndex = 2;
         this.cmdUebernehmen.Text = "Übernehmen";
         this.cmdUebernehmen.Click += new System.EventHandler(this.cmdUebernehmen_Click);
         // 
         // cmdClose
         // 
         this.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
         this.cmdClose.Location = new System.Drawing.Point(670, 598);
         this.cmdClose.Name = "cmdClose";
         this.cmdClose.Size = new System.Drawing.Size(91, 23);
         this.cmdClose.TabIndex = 3;
         this.cmdClose.Text = "Schließen";
         this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
         // 
         // cmdSave
         // 
         this.cmdSave.Location = new System.Drawing.Point(480, 24);
         this.cmdSave.Name = "cmdSave";
         this.cmdSave.Size = new System.Drawing.Size(91, 23);
         this.cmdSave.TabIndex = 4;
         this.cmdSave.Text = "Speichern";
         this.cmdSave.Click += new System.EventHandler(this.cmdSave_Click);
         // 
         // saveFileDialog1
         // 
         this.saveFileDialog1.DefaultExt = "*.xml";
         this.saveFileDialog1.FileName = "UIStyle";
         this.saveFileDialog1.Filter = "XML Files|*.xml";
         this.saveFileDialog1.Title = "UIStyle Speichern unter....";
         // 
         // openFileDialog1
         // 
         this.openFileDialog1.FileName = "openFileDialog1";
         // 
         // lblUIStyleType
         // 
         this.lblUIStyleType.AutoSize = true;
         this.lblUIStyleType.Location = new System.Drawing.Point(12, 603);
         this.lblUIStyleType.Name = "lblUIStyleType";
         this.lblUIStyleType.Size = new System.Drawing.Size(35, 13);
         this.lblUIStyleType.TabIndex = 5;
         this.lblUIStyleType.Text = "label1";
         // 
         // CIDesigner
         // 
         this.AcceptButton = this.cmdUebernehmen;
         this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
         this.CancelButton = this.cmdClose;
         this.ClientSize = new System.Drawing.Size(844, 633);
         this.Controls.Add(this.lblUIStyleType);
         this.Controls.Add(this.cmdSave);
         this.Controls.Add(this.cmdClose);
         this.Controls.Add(this.cmdUebernehmen);
         this.Controls.Add(this.groupBox1);
         this.Controls.Add(this.propertyGrid1);
         this.Name = "CIDesigner";
         this.Text = "CIDesigner";
         this.groupBox1.ResumeLayout(false);
         this.groupBox1.PerformLayout();
         this.ResumeLayout(false);
         this.PerformLayout();
      }

      #endregion
   }
}
