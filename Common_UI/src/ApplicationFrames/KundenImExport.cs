/*
 * Lets the user pick a folder and a set of checked customers, then copies or moves them between
 * that folder and the application's customer data through CopyProgress. The constructor sets the
 * labels for import or export and fills the checkbox tree through leseKunden: an import reads
 * customers from the chosen folder, an export reads from the default source with scenarios. Each
 * folder selection updates imexportPath, reloads the list on import and enables the copy and move
 * buttons according to drive state, default path, CD-ROM and a write test. The last selected
 * directories are loaded from a "list" file in the temp path on load and written back on close.
 * When the form closes in import mode, the customer data converter runs, with a re-read of the
 * customers after each conversion step.
 */
using System;
using System.ComponentModel;
using System.Data;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.IO;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Model.Kundendaten;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Util;
using System.IO;

using Common_Base_Calc.Types.Enums;
using Common_Core.DatenKonvertierung;
using Raccoom.Windows.Forms;
using System.Collections.Specialized;
using System.Drawing;
using System.Windows.Forms;
using System.Text;
using EvraRia;

namespace Common_UI.ApplicationFrames
{
  public partial class KundenImExport : UIDetailmasken
  {
    /// <summary>
    /// Fixed at construction; it picks the labels, the source leseKunden reads from, what
    /// CopyProgress does and whether the converter runs on closing.
    /// </summary>
    private readonly KundenImExportType kundenImExportType;

    #region member
    /// <summary>
    /// Always ends in FileUtilJN.SEPARATOR so file names can be appended directly, as
    /// CheckFolderSecurity does. It starts at the desktop and is replaced on every folder
    /// selection.
    /// </summary>
    private string imexportPath = string.Empty;
    #endregion

    #region constructors
    public KundenImExport(KundenImExportType kundenImExportType)
    {
      this.InitializeComponent();
      // Without an application context the buttons are left without images.
      if (AppContextProvider.getApplicationContext() != null)
      {
        this.btnKopieren.Appearance.Image = ResourceHelper.getResourceImage("Kopieren.png");
        this.btnKopieren.Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
        this.btnVerschieben.Appearance.Image = ResourceHelper.getResourceImage("Verschieben.png");
        this.btnVerschieben.Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
        btnSelectAll.Appearance.Image = ResourceHelper.getResourceImage("SelectAll.png");
        btnSelectAll.Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
      }

      this.kundenImExportType = kundenImExportType;

      imexportPath = Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop) + FileUtilJN.SEPARATOR;
      // The customers on it are read at once, so the desktop folder must exist (Windows always has one).
      FileUtilJN.createFolder(imexportPath);

      switch (kundenImExportType)
      {
        case KundenImExportType.KUNDENDATENIMPORT:
          this.lblTitel.Text = "Kundendatenimport";
          this.lblFolderTitel.Text = "Bitte wählen Sie das Verzeichnis aus, in dem Ihre Kunden gespeichert sind:";
          this.lblKundenTitel.Text = "Bitte wählen Sie die Kunden aus, die Sie importieren möchten:";
          // The import list starts with the customers in the desktop folder, because that is where
          // imexportPath points at first.
          leseKunden(imexportPath, false);
          break;
        case KundenImExportType.KUNDENDATENEXPORT:
          this.lblTitel.Text = "Kundendatenexport";
          this.lblFolderTitel.Text = "Bitte wählen Sie das Verzeichnis aus, in dem Ihre Kunden gespeichert werden sollen:";
          this.lblKundenTitel.Text = "Bitte wählen Sie die Kunden aus, die Sie exportieren möchten:";
          // Null selects the leseKunden overload that reads without a path, including scenarios.
          leseKunden(null, true);
          break;
      }

      setVisualStyle();
    }
    #endregion

    #region externe events
    private void btnOk_Click(object sender, EventArgs e)
    {
      this.Close();
    }

    private void btnVerschieben_Click(object sender, EventArgs e)
    {
      // The second argument is true for a move; btnKopieren passes false. The list is then
      // reloaded from the same source the constructor used for this mode.
      CopyProgress cp = new CopyProgress(treeKunden, true, kundenImExportType, imexportPath);
      cp.ShowDialog(this);
      switch (kundenImExportType)
      {
        case KundenImExportType.KUNDENDATENIMPORT:
          leseKunden(imexportPath, false);
          break;
        case KundenImExportType.KUNDENDATENEXPORT:
          leseKunden(null, true);
          break;
      }

    }

    private void btnKopieren_Click(object sender, EventArgs e)
    {
      // A copy leaves the shown list unchanged, so no reload follows.
      CopyProgress cp = new CopyProgress(treeKunden, false, kundenImExportType, imexportPath);
      cp.ShowDialog(this);
    }
    #endregion

    #region internal events
    /// <summary>
    /// Wird beim Initailisieren des Controls aus TreeViewFolderBrowser aufgerufen. Die Darstellungsart des TreeViewFolderBrowsers kann hier vorgenommen werden. 
    /// Wichtig ist, dass die Operation bei Initialisierung nur einmal aufgerufen wird.
    /// </summary>
    /// <param name="e"></param>
    protected override void OnLoad(EventArgs e)
    {
      if (!this.DesignMode) //Tritt der Fehler bei Set_RootFolder auf, kann das Control im Designer nicht angezeigt werden.
      {
        // remember the last selected directories
        using (FileStream fs = new FileStream(ConfigManager.getInstance().getApplicationSettings().getTempPath() + "list", FileMode.OpenOrCreate))
        {
          // OpenOrCreate creates an empty file on the first run, so the loop yields an empty
          // collection. A read error is swallowed and leaves the browser's selection unchanged.
          try
          {
            StringCollection directories = new StringCollection();
            using (StreamReader reader = new StreamReader(fs))
            {
              string line;
              while ((line = reader.ReadLine()) != null)
              {
                directories.Add(line);
              }
            }
            this.treeViewFolderBrowser1.SelectedDirectories = directories;
          }
          catch
          {
          }
          fs.Close();
        }

        TreeViewFolderBrowserDataProvider dataProvider = new TreeViewFolderBrowserDataProvider();
        treeViewFolderBrowser1.DataSource = dataProvider;
        treeViewFolderBrowser1.RootFolder = Environment.SpecialFolder.Desktop;
        treeViewFolderBrowser1.Populate(Environment.SpecialFolder.ApplicationData);
      }
      // Called after the browser is populated, so any Load handlers see a filled tree.
      base.OnLoad(e);
    }

    protected override void OnClosed(EventArgs e)
    {
      // remember the last selected directories
      using (FileStream fs = new FileStream(ConfigManager.getInstance().getApplicationSettings().getTempPath() + "list", FileMode.Create))
      {
        using (StreamWriter writer = new StreamWriter(fs))
        {
          if (this.treeViewFolderBrowser1.SelectedDirectories != null)
          {
            foreach (string directory in this.treeViewFolderBrowser1.SelectedDirectories)
            {
              writer.WriteLine(directory);
            }
          }
        }
        fs.Close();
      }
      base.OnClosed(e);
    }

    /// <summary>
    /// Wird aufgerufen, nachdem ein Ordner selektiert wurde. Hier kann der weitere Umgang mit dem vom Anwender ausgewählten Ordner festgelegt werden.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    private void treeViewFolderBrowser1_AfterSelect(object sender, TreeViewEventArgs e)
    {
      TreeNodePath aNode = e.Node as TreeNodePath;
      // The separator is appended so the path matches the format of the default customer path
      // compared below.
      imexportPath = aNode.Path + FileUtilJN.SEPARATOR; // path

      try
      {
        DirectoryInfo dInfo = new DirectoryInfo(this.imexportPath);
        // The drive comes from the folder's root; for example, a folder "D:\Kunden\" gives the
        // root "D:\".
        DriveInfo drive = new DriveInfo(dInfo.Root.Name);
        if (drive.IsReady)
        {
          switch (this.kundenImExportType)
          {
            // An export does not reload, because the tree lists the application's customers and
            // only the target folder changes.
            case KundenImExportType.KUNDENDATENEXPORT:
              break;
            case KundenImExportType.KUNDENDATENIMPORT:
              leseKunden(this.imexportPath, false);
              break;
          }
        }
        else
        {
          // The buttons are disabled afterwards by the !drive.IsReady term in the check below.
          new CustomMessageBox("Das Laufwerk ist nicht bereit", this.lblTitel.Text).ShowDialog(this);
        }

        // ist es der DefaultImportpfad kann der Import bzw Export Button nicht gedrückt werden
        if (ConfigManager.getInstance().getApplicationSettings().getCommonPathKundendaten() == this.imexportPath ||
            (this.kundenImExportType == KundenImExportType.KUNDENDATENEXPORT && drive.DriveType == DriveType.CDRom) || // Im Kundenexportmodus CD-Roms nicht erlauben
            (this.kundenImExportType == KundenImExportType.KUNDENDATENEXPORT && !this.CheckFolderSecurity()) ||
            !drive.IsReady)
        {
          // Both buttons are disabled when the folder equals the default customer path (a plain
          // string comparison, trailing separator included), when an export targets a CD-ROM or
          // fails the write test, or when the drive is not ready.
          this.btnKopieren.Enabled = false;
          this.btnVerschieben.Enabled = false;
        }
        else
        {
          this.btnKopieren.Enabled = true;
          this.btnVerschieben.Enabled = true;
        }

        // Quelle ist Cdrom
        if (drive.DriveType == DriveType.CDRom)
        {
          // Moving is disabled for any CD-ROM folder, even on an import where copying stays
          // allowed.
          this.btnVerschieben.Enabled = false;
        }
      }
      catch
      {
        // Any exception in the checks above, for example from DriveInfo, leaves both buttons
        // disabled.
        this.btnKopieren.Enabled = false;
        this.btnVerschieben.Enabled = false;
      }
    }

    private void btnDeselectAll_Click(object sender, EventArgs e)
    {
      // Only top-level nodes are touched, which is enough because leseKunden adds every customer
      // at that level.
      foreach (TreeNode item in this.treeKunden.Nodes)
      {
        item.Checked = false;
      }
    }

    private void btnSelectAll_Click(object sender, EventArgs e)
    {
      foreach (TreeNode item in this.treeKunden.Nodes)
      {
        item.Checked = true;
      }
    }
    #endregion

    #region internal methods
    private void leseKunden(string datapath, bool mitSzenario)
    {
      // Clearing first means repeated calls replace the list instead of appending to it.
      treeKunden.Nodes.Clear();
      if (datapath == null)
        Kundenverwaltung.alleKundenNeuEinlesen(false, mitSzenario);
      else
        Kundenverwaltung.alleKundenNeuEinlesen(datapath, false, mitSzenario);

      // The list is taken from the Kunden instance that the re-read above has just filled, and it
      // is sorted in place. The loop fetches each element again through getKundenInfo by index, so
      // it depends on that call returning the same sorted list.
      IListJN<KundenInformationen> Kundeninfo = Kunden.getInstance(false).getKundenInfo();
      Kundeninfo.sort();
      this.treeKunden.BeginUpdate();
      for (int i = 0; i < Kundeninfo.size(); i++)
      {
        KundenInformationen element = Kunden.getInstance(false).getKundenInfo().get(i);
        TreeNode node = new TreeNode();
        // Companies show only their name. Persons show name, first name and birth date, so two
        // persons with the same name can be told apart.
        if (element.getIsUnternehmen())
          node.Text = element.getName();
        else
          node.Text = element.getName() + ", " + element.getVorname() + ", " + element.getGeburtsdatum().toShortDateString();
        // The customer object travels with its node, and the whole tree is passed to CopyProgress.
        node.Tag = element;
        treeKunden.Nodes.Add(node);
      }
      this.treeKunden.EndUpdate(); 
    }

    private bool CheckFolderSecurity()
    {
      // A write test: it creates, writes and deletes a probe file in imexportPath. It returns true
      // only if all three succeed, and any exception yields false.
      bool result = false;

      try
      {
        // A probe file left over from an earlier test is removed first, so File.Create starts with
        // a fresh file.
        if (File.Exists(this.imexportPath + "xBRINONO"))
        {
          File.Delete(this.imexportPath + "xBRINONO");
        }

        using (FileStream fs = File.Create(this.imexportPath + "xBRINONO"))
        {
          byte[] info = new UTF8Encoding(true).GetBytes("This is some text in the file.");
          // Add some information to the file.
          fs.Write(info, 0, info.Length);
          fs.Close();
        }

        File.Delete(this.imexportPath + "xBRINONO");
        result = true;
      }
      catch
      {

      }
      return result;
    }
    #endregion

    private void KundenImExport_FormClosing(object sender, FormClosingEventArgs e)
    {
      // Runs on every close in import mode, even when nothing was imported.
      if (kundenImExportType == KundenImExportType.KUNDENDATENIMPORT)
      {
        // The converter type comes from the application definition. Scenario info is converted
        // first, then the customers are re-read. The main conversion follows, with another
        // re-read, so each step sees freshly loaded data.
        ConvertKundendaten convertdbdaten = (ConvertKundendaten)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getConvertKundendaten());  // Converter
        convertdbdaten.ConverterSzenarioInfo();
        Kundenverwaltung.alleKundenNeuEinlesen(false, true);
        convertdbdaten.Converter();
        Kundenverwaltung.alleKundenNeuEinlesen(false, true);
      }
    }

  }
}
