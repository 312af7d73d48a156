/*
 * Shows the stored private customers as a tree, filters them by a name prefix, deletes customers,
 * a program's scenarios or single scenarios, and hands a chosen node back to the caller as a
 * loaded Kunde. fillGrid rebuilds the whole tree from the Kunden singleton through
 * filterKundenListe and fuelleSzenarien, and searches, radio-button changes and deletions all
 * rebuild it this way. Each node's Tag holds the object the handlers act on: KundenInformationen
 * for customer and category nodes, ProgrammModul for program nodes, SzenarioInformationen for
 * scenario nodes. oeffneKunde reads the node's position in the tree, loads the Kunde from the
 * repository, sets its program and scenario, stores it in AusgewaehlterKunde and closes the dialog
 * with OK.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Core.Repository;
using Common_Base.Config.Entities.Types;
using Common_Base.Application;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Config;
using Common_Base.Config.Entities;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.ApplicationFrames {
    public class KundenUebersicht : UIDetailmasken {
        /// <summary>
        /// Kundenverwaltung singleton, reassigned on every fillGrid; the delete handler uses it to
        /// remove customers and scenarios and to load and save the SzenarienVerwaltung.
        /// </summary>
        private Kundenverwaltung verwaltung;
        /// <summary>
        /// True while this class changes the radio buttons or rebuilds the tree itself, so the
        /// CheckedChanged handlers return at once instead of calling toggleKundenSuche again.
        /// </summary>
        private bool updating = false;

        /// <summary>
        /// Result of the dialog, set only in oeffneKunde.
        /// </summary>
        private Kunde ausgewaehlterKunde;
        /// <summary>
        /// True when the last fillGrid produced at least one customer; btnSuchen_Click reads it to
        /// decide whether to show the not-found message.
        /// </summary>
        private bool kundeGefunden;
        private IContainer components;
        private RadioButton rdbAlleKundenAnzeigen;
        private RadioButton rdbKundenSuchen;
        private UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSuchstring;
        private UltraButton btnSuchen;
        private TreeView treeKunden;
        private ContextMenuStrip flexGridcontextMenu;
        private ToolStripMenuItem tsmLoeschen;
        private ToolStripMenuItem oeffnenToolStripMenuItem;

        #region Konstruktor

        /// <summary>
        /// Setting Checked fires CheckedChanged, so updating is raised first to keep the handlers
        /// quiet. toggleKundenSuche then rebuilds the tree a second time and enables or disables
        /// the search controls to match the radio state.
        /// </summary>
        public KundenUebersicht() {
            InitializeComponent();

            //Kundenliste anzeigen
            updating = true;
            rdbAlleKundenAnzeigen.Checked = true;
            rdbKundenSuchen.Checked = false;
            fillGrid();
            updating = false;
            //Handling der Kundensuche en-/disablen
            toggleKundenSuche();
            setVisualStyle();
            //Es gibt keinen Kunden oeffnen-Button, deshalb Maskentitel anpassen
            this.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
        }

        #endregion Konstruktor

        #region Eigenschaften

        /// <summary>
        /// Null until the user opens a node; the caller reads it after the dialog closes with
        /// DialogResult OK.
        /// </summary>
        public Kunde AusgewaehlterKunde {
            get { return ausgewaehlterKunde; }
        }

        #endregion Eigenschaften

        #region Methoden

        /// <summary>
        /// Alle Kunden aus dem Kundenverzeichnis holen und in den FlexGrid schreiben
        /// </summary>
        private void fillGrid() {
            //erst mal den flexgrid leeren
            treeKunden.Nodes.Clear();
            // The field is reassigned here on each rebuild, so the delete handler always works
            // with the instance used for the current tree.
            verwaltung = Kundenverwaltung.getInstance();

            //Kundenliste holen
            IListJN<KundenInformationen> kunden;
            // In both branches kundeGefunden is true exactly when the list has at least one entry;
            // with the search radio checked and an empty search text the list is empty, so it is
            // false.
            if (rdbAlleKundenAnzeigen.Checked) {
                kunden = filterKundenListe(true);
                if (kunden.size() == 0) {
                    kundeGefunden = false;
                } else {
                    kundeGefunden = true;
                }
            }
            else {
                kunden = filterKundenListe(false);
                if (kunden.size() == 0) {
                    kundeGefunden = false;
                }
                else {
                    kundeGefunden = true;
                }
            }

            // The list is sorted before any node is created, so the order of the tree nodes
            // follows this sort.
            kunden.sort();

            // und alles im FlexGrid eintragen
            for (int i = 0; i < kunden.size(); i++) {
                TreeNode node = new TreeNode();
                // The setting only changes the node text, for example "Meier, Anna" or "Meier,
                // Anna, " followed by the short birth date; the Tag holds the same object either
                // way.
                if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKundenanzeigeMitGeburtsdatum()) {
                    node.Text = kunden.get(i).getName() + ", " + kunden.get(i).getVorname() + ", " + kunden.get(i).getGeburtsdatum().toShortDateString();
                }
                else {
                    node.Text = kunden.get(i).getName() + ", " + kunden.get(i).getVorname();
                }
                // das Kundenobjekt in den Tag-Value packen
                node.Tag = kunden.get(i);

                // eventuell vorhandene Szenarien holen
                kunden.get(i).setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getDefaultModul());
                // The default module is set first because in a single-program tree the scenario
                // nodes hang directly under the customer node, and oeffneKunde and the delete
                // handler then take the program from kdInfo.getAktuellesProgramm(), which is this
                // default.
                fuelleSzenarien(kunden.get(i), node);

                treeKunden.Nodes.Add(node);
            }

            // Button enablen falls ein Kunden per Default markiert ist
            if (validateControl())
                btnOk.Enabled = true;
            else
                btnOk.Enabled = false;
        }

        /// <summary>
        /// Builds the list shown in the tree. With noFilter every entry of the Kunden singleton
        /// that is not a company is taken; otherwise only entries whose name or first name starts
        /// with the search text. An empty search text gives an empty list rather than all
        /// customers.
        /// </summary>
        private IListJN<KundenInformationen> filterKundenListe(bool noFilter) {
            IListJN<KundenInformationen> kundenList = new ListJN<KundenInformationen>();

            // ist die Suche aktiv?
            string search = txtSuchstring.Text;
            if (noFilter) {
                foreach (KundenInformationen k in Kunden.getInstance(false).getKundenInfo()) {
                    // Companies (getIsUnternehmen) are left out in both modes.
                    if (!k.getIsUnternehmen()) {
                        kundenList.add(k);
                    }
                }

                return kundenList;
            }
            else {
                if (search.Equals(string.Empty)) {
                    return kundenList;
                }
                else {
                    foreach (KundenInformationen k in Kunden.getInstance(false).getKundenInfo()) {
                        // Case-insensitive prefix match using the current culture (null culture):
                        // search "an" matches name "Andres" or first name "Anna", but not
                        // "Johann".
                        if (k.getName().StartsWith(search, true, null) || k.getVorname().StartsWith(search, true, null)) {
                            if (!k.getIsUnternehmen()) {
                                kundenList.add(k);
                            }
                        }
                    }

                    return kundenList;
                }
            }
        }

        /// <summary>
        /// Die Baumstruktur mit den Szenarien eines Kunden füllen
        /// </summary>
        /// <param name="node"></param>
        protected virtual void fuelleSzenarien(KundenInformationen k, TreeNode node) {
            // With exactly one configured program there is no category or program level: scenarios
            // of the default module become direct children of the customer node. oeffneKunde and
            // the delete handler tell the two layouts apart by the parent's Tag type.
            if (ConfigManager.getInstance().getApplicationDefinition().getProgramme().size() == 1) {
                // The scenario list of the default module is read from the customer entry; each
                // entry becomes a node whose Tag is the SzenarioInformationen itself.
                KundenProgramme kundenProgramme = k.getKundenProgrammDaten(ConfigManager.getInstance().getApplicationDefinition().getDefaultModul().getProgrammIdentifier());
                for (int l = 0; l < kundenProgramme.getSListe().size(); l++) {
                    TreeNode szenarioNode = new TreeNode();
                    szenarioNode.Text = kundenProgramme.getSListe().get(l).getBezeichnung();
                    szenarioNode.Tag = kundenProgramme.getSListe().get(l);
                    node.Nodes.Add(szenarioNode);
                }

                return;
            }

            // BAVCheck, DRAMEVAN and RALNODOR are added without an existence check, so the configuration
            // must define them whenever more than one program exists.
            TreeNode sliderNode = new TreeNode("Altersvorsorge-Beratung");
            // Category nodes carry the customer object as Tag, so the handlers treat a selected
            // category node like its customer node. A program node's parent and grandparent
            // therefore both yield the same KundenInformationen.
            sliderNode.Tag = k;
            sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVCheck")));
            sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("DRAMEVAN")));
            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("BRINONO")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BRINONO")));
            }

            // All four category nodes are always added, even when none of their optional modules
            // exists and they stay empty.
            node.Nodes.Add(sliderNode);

            sliderNode = new TreeNode("Risikovorsorge-Beratung");
            sliderNode.Tag = k;
            sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("RALNODOR")));
            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("TALVANEX")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("TALVANEX")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("RA")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("RA")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("PVR")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("PVR")));
            }

            node.Nodes.Add(sliderNode);

            sliderNode = new TreeNode("bAV-Beratung");
            sliderNode.Tag = k;
            // The optional modules of this category and the next are added only when the
            // configuration defines them.
            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("BAVGR")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVGR")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("BAVGR2")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVGR2")));
            }

            node.Nodes.Add(sliderNode);

            sliderNode = new TreeNode("Vertriebs-Tools");
            sliderNode.Tag = k;
            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("VER")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("VER")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("RRP")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("RRP")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("TELRIDEX")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("TELRIDEX")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("FenleBex")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("FenleBex")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("WRR")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("WRR")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("ASt")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("ASt")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("ELLEREL")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("ELLEREL")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("KVNR")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("KVNR")));
            }

            if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("ALVOVIA")) {
                sliderNode.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("ALVOVIA")));
            }

            node.Nodes.Add(sliderNode);
        }

        /// <summary>
        /// Builds one program node: Text is the program name, Tag is the ProgrammModul, and each
        /// stored scenario of that program for this customer becomes a child with its
        /// SzenarioInformationen as Tag.
        /// </summary>
        private TreeNode createProgrammNode(KundenInformationen k, ProgrammModul modul) {
            KundenProgramme kundenProgramme = k.getKundenProgrammDaten(modul.getProgrammIdentifier());

            TreeNode sliderNode = new TreeNode();
            sliderNode.Text = modul.getProgrammName();
            sliderNode.Tag = modul;
            for (int l = 0; l < kundenProgramme.getSListe().size(); l++) {
                var szenarioNode = new TreeNode();
                szenarioNode.Text = kundenProgramme.getSListe().get(l).getBezeichnung();
                szenarioNode.Tag = kundenProgramme.getSListe().get(l);
                sliderNode.Nodes.Add(szenarioNode);
            }

            return sliderNode;
        }

        /// <summary>
        /// Löscht einen Kunden anhand des Kundennamens sowie aller vorhandenen Szenarien zu diesem Kunden
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void tsmLoeschen_Click(object sender, EventArgs e) {
            // Without a selection or a Tag nothing is deleted and the tree is not rebuilt.
            if (treeKunden.SelectedNode == null) {
                return;
            }

            TreeNode node = treeKunden.SelectedNode;
            object nodeObj = node.Tag;
            if (nodeObj == null) {
                return;
            }

            // A customer or category node deletes the whole customer through the Kundenverwaltung,
            // but only after the confirmation dialog returns OK.
            if (nodeObj is KundenInformationen) {

                KundenInformationen kdInfo = (KundenInformationen)nodeObj;

                // der W-Dialog, ob wirklich löschen?
                string message = "Möchten Sie den Kunden \"" + kdInfo.getName() + ", " + kdInfo.getVorname() + ", " + kdInfo.getGeburtsdatum().toShortDateString() + "\" inkl. aller durchgeführten Beratungen wirklich löschen?";
                // LoeschenHinweis is shown modally with this form as owner; any result other than
                // OK leaves the data unchanged.
                DialogResult result = new LoeschenHinweis(message).ShowDialog(this);

                if (result == DialogResult.OK) {
                    verwaltung.loescheKunde(kdInfo);
                }
            }

            // The repository is fetched once here and used by both the scenario and the program
            // branch to load the full Kunde.
            IKundeRepository kd = RepositoryFactory.getRepository<IKundeRepository>(typeof(IKundeRepository));
            if (nodeObj is SzenarioInformationen) {

                SzenarioInformationen szInfo = (SzenarioInformationen)nodeObj;

                // der W-Dialog, ob wirklich löschen?
                string message = "Möchten Sie das Szenario \"" + szInfo.getBezeichnung() + "\" wirklich löschen?";
                DialogResult result = new LoeschenHinweis(message).ShowDialog(this);

                if (result == DialogResult.OK) {
                    KundenInformationen kdinfo;
                    // In a single-program tree the scenario's parent is the customer node and the
                    // program stays the default set in fillGrid; otherwise the parent is a program
                    // node, so the customer comes from the grandparent and the program from the
                    // parent's Tag.
                    if (node.Parent.Tag is KundenInformationen) {
                        kdinfo = (KundenInformationen)node.Parent.Tag;
                    } else {
                        kdinfo = (KundenInformationen)node.Parent.Parent.Tag;
                        kdinfo.setAktuellesProgramm((ProgrammModul)node.Parent.Tag);
                    }

                    // The program data of the current program is changed in memory first; the
                    // scenario count check below relies on this removal.
                    KundenProgramme kdp = kdinfo.getKundenProgrammDaten(kdinfo.getAktuellesProgramm().getProgrammIdentifier());
                    kdp.deleteSzenarioInformation(szInfo);

                    //Kunden laden und überschreiben
                    Kunde kunde = (Kunde)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getKunde());
                    // The configured Kunde class is instantiated to get its type for the
                    // repository lookup; if the repository returns null, the fresh instance is
                    // used instead.
                    Kunde tmp = kd.get(kdinfo.getKundenGuid(), kunde.GetType());
                    if (tmp != null) {
                        kunde = tmp;
                    }
                    // The program must be set on the Kunde before ladeSzenarienVerwaltung, which
                    // is called with this Kunde.
                    kunde.setAktuellesProgramm(kdinfo.getAktuellesProgramm());

                    //jetzt muss noch die Szenarienverwaltung aktualisiert werden, das geschieht nicht in loescheSzenario!!!
                    SzenarienVerwaltung szVerwaltung = verwaltung.ladeSzenarienVerwaltung(kunde);
                    // The existing comment explains why: the SzenarienVerwaltung is changed and
                    // saved here before loescheSzenario removes the scenario itself.
                    szVerwaltung.deleteSzenarioInformation(szInfo);

                    verwaltung.speicherSzenarienVerwaltung(kunde, szVerwaltung);

                    verwaltung.loescheSzenario(kdinfo, szInfo, kdp.getAktuellesProgrammIdentifier());

                    //wenn dieser Kunde jetzt keine Szenarien mehr hat, dann den Kunden löschen
                    if (kdinfo.getKPListe().size() > 0) {
                        // Counts the scenarios left over all programs of the customer, for example
                        // 0 in one program and 1 in another gives 1, so the customer stays. At 0,
                        // or with no program entries at all, the customer is deleted as well.
                        int ctSzenario = 0;
                        for (int i = 0; i < kdinfo.getKPListe().size(); i++) {
                            ctSzenario += kdinfo.getKPListe().get(i).getSListe().size();
                        }

                        if (ctSzenario <= 0) {
                            verwaltung.loescheKunde(kdinfo);
                        }
                    }
                    else {
                        verwaltung.loescheKunde(kdinfo);
                    }
                }
            }

            // A program node deletes every stored scenario of that program for the customer, after
            // confirmation.
            if (nodeObj is ProgrammModul) {
                //Sind noch Szenarien im flexgrid vorhanden und zum entsprechenden Kunden gehorig, dann frage, ob
                //auch diese Szenarien geloescht werden sollen
                string message = "Wollen sie alle abgespeicherten Szenarien zu \"" + node.Text + "\" löschen?";
                DialogResult result = new LoeschenHinweis(message).ShowDialog(this);

                if (result == DialogResult.OK) {

                    //Es wurden Szenarien gefunden, bei denen ein Kunde im Szenario-String eingetragen ist
                    KundenInformationen kdinfo = (KundenInformationen)node.Parent.Tag;
                    // The parent of a program node is a category node whose Tag is the customer,
                    // and the program is taken from the selected node's Tag.
                    kdinfo.setAktuellesProgramm((ProgrammModul)node.Tag);
                    KundenProgramme kdp = kdinfo.getKundenProgrammDaten(kdinfo.getAktuellesProgramm().getProgrammIdentifier());

                    IPersistenceSettings ps = (IPersistenceSettings)ConfigManager.getInstance().getPersistenceSettings().Clone();
                    if (ps.getPersistenceTarget() == PersistenceTarget.XMLFILE) {
                        string kdFilePath = kdinfo.getKundendatenFilePath();
                        ps.setFileName(kdFilePath);
                    }

                    //Kunden laden und überschreiben
                    Kunde kunde = (Kunde)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getKunde());
                    // Same lookup as in the scenario branch: the loaded Kunde, or the fresh
                    // instance when the repository returns null.
                    Kunde tmp = kd.get(kdinfo.getKundenGuid(), kunde.GetType());   
                    if (tmp != null) {
                        kunde = tmp;
                    }
                    kunde.setAktuellesProgramm(kdinfo.getAktuellesProgramm());

                    //jetzt muss noch die Szenarienverwaltung aktualisiert werden, das geschieht nicht in loescheSzenario!!!
                    SzenarienVerwaltung szVerwaltung = verwaltung.ladeSzenarienVerwaltung(kunde);

                    //Solange bis alle Programme vollständig gelöscht worden sind
                    for (int i = kdp.getSListe().size() - 1; i >= 0; i--) {
                        // The loop runs from the last index down because deleteSzenarioInformation
                        // removes the entry from the list being indexed; with three scenarios it
                        // visits 2, 1, 0 and no index shifts under it.
                        SzenarioInformationen szInfo = kdp.getSListe().get(i);
                        kdp.deleteSzenarioInformation(szInfo);
                        szVerwaltung.deleteSzenarioInformation(szInfo);
                        verwaltung.loescheSzenario(kdinfo, szInfo, kdp.getAktuellesProgrammIdentifier());        
                    }

                    // The SzenarienVerwaltung is saved once after all scenarios have been removed
                    // from it.
                    verwaltung.speicherSzenarienVerwaltung(kunde, szVerwaltung);

                    //wenn dieser Kunde jetzt keine Szenarien mehr hat, dann den Kunden löschen
                    if (kdinfo.getKPListe().size() > 0) {
                        int ctSzenario = 0;
                        for (int i = 0; i < kdinfo.getKPListe().size(); i++) {
                            ctSzenario += kdinfo.getKPListe().get(i).getSListe().size();
                        }
                        
                        if (ctSzenario <= 0) {
                            verwaltung.loescheKunde(kdinfo);
                        }
                    }
                    else {
                        verwaltung.loescheKunde(kdinfo);
                    }
                }
            }

            // das Kundengrid neu aufbauen damit die Fortschrittsanzeige richtig angezeigt wird
            fillGrid();
        }


        /// <summary>
        /// Markiert nach einem Klick mit der Maus jenes Element in der Liste
        /// auf das sich der Mauszeiger befindet ohne einen doubleclick ausführen zu müssen
        /// Es kann also direkt mit den Bearbeiten-Funktionen des Kontextmenus gearbeitet werden
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void treeKunden_AfterSelect(object sender, TreeViewEventArgs e) {
            // Any selection change updates the Öffnen button, which is enabled only while a node
            // is selected.
            treeKunden.SelectedNode = e.Node;
            // Button enablen falls ein Kunden per Default markiert ist
            if (validateControl())
                btnOk.Enabled = true;
            else
                btnOk.Enabled = false;
        }

        private void btnAbbrechen_Click(object sender, EventArgs e) {
            // Closes without setting AusgewaehlterKunde; the caller sees DialogResult.Cancel.
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void btnOk_Click(object sender, EventArgs e) {
            oeffneKunde();

        }

        /// <summary>
        /// Shared by the Öffnen button, the context menu entry and a double click. The node type
        /// and its depth decide which customer is loaded and which program and scenario are set on
        /// it.
        /// </summary>
        private void oeffneKunde()
        {
            TreeNode node = treeKunden.SelectedNode;
            if (node == null) {
                return;
            }

            object nodeObj = node.Tag;
            // A fresh instance of the configured Kunde class is created before the Tag check, so a
            // node without Tag returns with this empty instance and the dialog stays open.
            ausgewaehlterKunde = (Kunde)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getKunde());
            if (nodeObj == null) { return; }

            IKundeRepository kd = RepositoryFactory.getRepository<IKundeRepository>(typeof(IKundeRepository));
            if (nodeObj is KundenInformationen) {
                KundenInformationen kdInfo = (KundenInformationen)nodeObj;

                Kunde tmp = kd.get(kdInfo.getKundenGuid(), ausgewaehlterKunde.GetType());
                if (tmp != null) {
                    ausgewaehlterKunde = tmp;
                }

                // Opening a customer or category node clears program and scenario, so the caller
                // gets the customer alone.
                ausgewaehlterKunde.setAktuellesProgramm(null);
                ausgewaehlterKunde.setSzenarioInformationen(null);
            }

            if (nodeObj is SzenarioInformationen) {
                KundenInformationen kdInfo;
                // Same two layouts as in the delete handler: scenario directly under the customer
                // in a single-program tree, or under a program node whose parent is a category
                // node.
                if (node.Parent.Tag is KundenInformationen) {
                    kdInfo = (KundenInformationen)node.Parent.Tag;
                    Kunde tmp = kd.get(kdInfo.getKundenGuid(), ausgewaehlterKunde.GetType());
                    if (tmp != null) {
                        ausgewaehlterKunde = tmp;
                    }

                    // In the single-program layout the program is the default module set on the
                    // entry in fillGrid.
                    ausgewaehlterKunde.setAktuellesProgramm(kdInfo.getAktuellesProgramm());
                }
                else {
                    kdInfo = (KundenInformationen)node.Parent.Parent.Tag;
                    Kunde tmp = kd.get(kdInfo.getKundenGuid(), ausgewaehlterKunde.GetType());
                    if (tmp != null) {
                        ausgewaehlterKunde = tmp;
                    }

                    ausgewaehlterKunde.setAktuellesProgramm((ProgrammModul)node.Parent.Tag);
                }

                // The selected scenario is handed to the Kunde in both layouts.
                ausgewaehlterKunde.setSzenarioInformationen((SzenarioInformationen)nodeObj);
            }

            if (nodeObj is ProgrammModul) {
                ProgrammModul szd = (ProgrammModul)nodeObj;
                string szTyp = szd.getProgrammIdentifier();
                KundenInformationen kdInfo;
                // For these identifiers the parent's Tag is used, for all others the
                // grandparent's. In the tree built here a program node's parent is a category node
                // carrying the customer, so both paths reach a KundenInformationen.
                if (szTyp.Equals("FKZ") || szTyp.Equals("VEWU") || szTyp.Equals("KVNR") || szTyp.Equals("ALVOVIA")) {
                    kdInfo = (KundenInformationen)node.Parent.Tag;
                }
                else {
                    kdInfo = (KundenInformationen)node.Parent.Parent.Tag;
                }

                // The program node sets only the program; the scenario on the Kunde is left as the
                // repository returned it.
                Kunde tmp = kd.get(kdInfo.getKundenGuid(), ausgewaehlterKunde.GetType());
                if (tmp != null) {
                    ausgewaehlterKunde = tmp;
                }

                ausgewaehlterKunde.setAktuellesProgramm((ProgrammModul)nodeObj);
            }

            // OK is set only after AusgewaehlterKunde holds the loaded customer, so the caller can
            // read it right after the dialog closes.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void oeffnenToolStripMenuItem_Click(object sender, EventArgs e) {
            oeffneKunde();
        }

        /// <summary>
        /// Anzeige für die Kundensuche ein- bzw. ausblenden
        /// </summary>
        private void toggleKundenSuche() {
            // Rebuilds first and then enables the search text and button only while the search
            // radio is checked; updating keeps the radio handlers from re-entering during the
            // rebuild.
            updating = true;
            //Kundenliste neu aufbauen
            fillGrid();
            if (rdbKundenSuchen.Checked) {
                txtSuchstring.Enabled = true;
                btnSuchen.Enabled = true;
            } else {
                txtSuchstring.Enabled = false;
                btnSuchen.Enabled = false;
            }
            updating = false;
        }

        /// <summary>
        /// The only condition for enabling Öffnen is that some node is selected; any node type is
        /// accepted.
        /// </summary>
        private bool validateControl() {
            // Button enablen falls ein Kunden per Default markiert ist
            if (treeKunden.SelectedNode == null) 
                return false;
            return true;
            
        }

        private void rdbAlleKundenAnzeigen_CheckedChanged(object sender, EventArgs e) {
            // Ignored while the class changes the radio buttons itself; a user change rebuilds the
            // list and switches the search controls.
            if (updating) {
                return;
            }

            toggleKundenSuche();
        }

        private void rdbKundenSuchen_CheckedChanged(object sender, EventArgs e) {
            if (updating) {
                return;
            }

            toggleKundenSuche();
        }

        /// <summary>
        /// Führt die gewünschte Kundensuche durch
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnSuchen_Click(object sender, EventArgs e) {
            //Kundenliste neu aufbauen
            fillGrid();

            // An empty search text also ends here, because filterKundenListe returns an empty list
            // for it.
            if (kundeGefunden == false) {
                CustomMessageBox messageBox = new CustomMessageBox(
                   "Es wurde kein Kunde mit den angegebenen Daten gefunden. Bitte überprüfen Sie Ihre Angaben.", "Hinweis");
                messageBox.ShowDialog();
            }
        }

        /// <summary>
        /// Volltextsuche starten, nach Betätigung der EnterTaste
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void txtSuchstring_KeyDown(object sender, KeyEventArgs e) {
            // Enter rebuilds the list like the Suchen button, but shows no message when nothing
            // matches.
            if (e.KeyCode == Keys.Enter) {
                fillGrid();
            }
        }

        private void treeKunden_DoubleClick(object sender, EventArgs e) {
            oeffneKunde();
        }

        /// <summary>
        /// Only nodes whose Tag is a string change the Löschen entry: it is enabled when such a
        /// node has children. For all other Tags the entry keeps its current state.
        /// </summary>
        private void flexGridcontextMenu_Opening(object sender, CancelEventArgs e) {

            // je nach Knotentyp past
            if (treeKunden.SelectedNode == null) {
                return;
            }

            TreeNode node = treeKunden.SelectedNode;
            object nodeObj = node.Tag;
            if (nodeObj is string) {
                //es ist nur was im Baum, wenn er Knoten hat
                if (node.Nodes.Count == 0) {
                    tsmLoeschen.Enabled = false;
                } else {
                    tsmLoeschen.Enabled = true;
                }
            }
        }

        private void treeKunden_NodeMouseClick(object sender, TreeNodeMouseClickEventArgs e) {
            if (e.Node != null) {
                // Selects the node under the pointer on any mouse button, so a right click makes
                // the context menu act on that node.
                treeKunden.SelectedNode = e.Node;
            }
        }

        protected override void Dispose(Boolean disposing) {
            // Disposes the designer container, which owns the context menu, before the base form
            // disposes its controls.
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The Neuer Kunde button is hidden in InitializeComponent; its handler only rebuilds the
        /// list.
        /// </summary>
        private void btnKundeNeu_Click(object sender, System.EventArgs e) {
            //Kundenliste neu aufbauen
            fillGrid();
        }

        private UltraButton btnKundeNeu;
        /// <summary>
        /// Menu entry for editing customer data; it is hidden in InitializeComponent and its
        /// handler only rebuilds the list.
        /// </summary>
        private ToolStripMenuItem bearbeitenToolStripMenuItem;

        private void bearbeitenToolStripMenuItem_Click(object sender, EventArgs e) {
            //Kundenliste neu aufbauen
            fillGrid();
        }

        #endregion

        #region Windows Form Designer generated code

        /// <summary>
        /// Designer layout. pnlHeader, lblTitel, btnAbbrechen and btnOk come from the base form and
        /// only get position, colors and click handlers here. The search text and button start
        /// disabled, and the CheckedChanged handler is attached after Checked is set, so it does
        /// not fire during construction.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.rdbAlleKundenAnzeigen = new System.Windows.Forms.RadioButton();
            this.rdbKundenSuchen = new System.Windows.Forms.RadioButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.txtSuchstring = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.btnSuchen = new Infragistics.Win.Misc.UltraButton();
            this.treeKunden = new System.Windows.Forms.TreeView();
            this.flexGridcontextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.oeffnenToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmLoeschen = new System.Windows.Forms.ToolStripMenuItem();
            this.bearbeitenToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.btnKundeNeu = new Infragistics.Win.Misc.UltraButton();
            this.pnlHeader.SuspendLayout();
            this.flexGridcontextMenu.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(731, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(87, 13);
            this.lblTitel.Text = "Kundenübersicht";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(381, 403);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(243, 403);
            this.btnOk.Text = "Öffnen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // rdbAlleKundenAnzeigen
            // 
            this.rdbAlleKundenAnzeigen.AutoSize = true;
            this.rdbAlleKundenAnzeigen.Checked = true;
            this.rdbAlleKundenAnzeigen.Location = new System.Drawing.Point(22, 59);
            this.rdbAlleKundenAnzeigen.Name = "rdbAlleKundenAnzeigen";
            this.rdbAlleKundenAnzeigen.Size = new System.Drawing.Size(174, 17);
            this.rdbAlleKundenAnzeigen.TabIndex = 6;
            this.rdbAlleKundenAnzeigen.TabStop = true;
            this.rdbAlleKundenAnzeigen.Text = "Alle erfassten Kunden anzeigen";
            this.rdbAlleKundenAnzeigen.CheckedChanged += new System.EventHandler(this.rdbAlleKundenAnzeigen_CheckedChanged);
            // 
            // rdbKundenSuchen
            // 
            this.rdbKundenSuchen.AutoSize = true;
            this.rdbKundenSuchen.Location = new System.Drawing.Point(22, 83);
            this.rdbKundenSuchen.Name = "rdbKundenSuchen";
            this.rdbKundenSuchen.Size = new System.Drawing.Size(186, 17);
            this.rdbKundenSuchen.TabIndex = 7;
            this.rdbKundenSuchen.Text = "Einen bestimmten Kunden suchen";
            this.rdbKundenSuchen.CheckedChanged += new System.EventHandler(this.rdbKundenSuchen_CheckedChanged);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(19, 114);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(217, 13);
            this.label1.TabIndex = 8;
            this.label1.Text = "Bitte geben Sie den Namen des Kunden ein:";
            // 
            // txtSuchstring
            // 
            this.txtSuchstring.Enabled = false;
            this.txtSuchstring.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtSuchstring.Location = new System.Drawing.Point(22, 133);
            this.txtSuchstring.Name = "txtSuchstring";
            this.txtSuchstring.Size = new System.Drawing.Size(145, 21);
            this.txtSuchstring.TabIndex = 9;
            this.txtSuchstring.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtSuchstring_KeyDown);
            // 
            // btnSuchen
            // 
            this.btnSuchen.BackColor = System.Drawing.Color.White;
            this.btnSuchen.Enabled = false;
            this.btnSuchen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnSuchen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnSuchen.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnSuchen.Location = new System.Drawing.Point(180, 131);
            this.btnSuchen.Name = "btnSuchen";
            this.btnSuchen.Size = new System.Drawing.Size(85, 25);
            this.btnSuchen.TabIndex = 10;
            this.btnSuchen.Tag = "buttonDefault";
            this.btnSuchen.Text = "Suchen";
            this.btnSuchen.Click += new System.EventHandler(this.btnSuchen_Click);
            // 
            // treeKunden
            // 
            this.treeKunden.ContextMenuStrip = this.flexGridcontextMenu;
            this.treeKunden.Location = new System.Drawing.Point(277, 54);
            this.treeKunden.Name = "treeKunden";
            this.treeKunden.Size = new System.Drawing.Size(428, 332);
            this.treeKunden.TabIndex = 11;
            this.treeKunden.Tag = "useParentBackColor";
            this.treeKunden.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.treeKunden_AfterSelect);
            this.treeKunden.NodeMouseClick += new System.Windows.Forms.TreeNodeMouseClickEventHandler(this.treeKunden_NodeMouseClick);
            this.treeKunden.DoubleClick += new System.EventHandler(this.treeKunden_DoubleClick);
            // 
            // flexGridcontextMenu
            // 
            this.flexGridcontextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.oeffnenToolStripMenuItem,
            this.tsmLoeschen,
            this.bearbeitenToolStripMenuItem});
            this.flexGridcontextMenu.Name = "flexGridcontextMenu";
            this.flexGridcontextMenu.Size = new System.Drawing.Size(194, 92);
            this.flexGridcontextMenu.Opening += new System.ComponentModel.CancelEventHandler(this.flexGridcontextMenu_Opening);
            // 
            // oeffnenToolStripMenuItem
            // 
            this.oeffnenToolStripMenuItem.Name = "oeffnenToolStripMenuItem";
            this.oeffnenToolStripMenuItem.Size = new System.Drawing.Size(193, 22);
            this.oeffnenToolStripMenuItem.Text = "Öffnen";
            this.oeffnenToolStripMenuItem.Click += new System.EventHandler(this.oeffnenToolStripMenuItem_Click);
            // 
            // tsmLoeschen
            // 
            this.tsmLoeschen.Name = "tsmLoeschen";
            this.tsmLoeschen.Size = new System.Drawing.Size(193, 22);
            this.tsmLoeschen.Text = "Löschen";
            this.tsmLoeschen.Click += new System.EventHandler(this.tsmLoeschen_Click);
            // 
            // bearbeitenToolStripMenuItem
            // 
            this.bearbeitenToolStripMenuItem.Name = "bearbeitenToolStripMenuItem";
            this.bearbeitenToolStripMenuItem.Size = new System.Drawing.Size(193, 22);
            this.bearbeitenToolStripMenuItem.Text = "Kundendaten bearbeiten";
            this.bearbeitenToolStripMenuItem.Visible = false;
            this.bearbeitenToolStripMenuItem.Click += new System.EventHandler(this.bearbeitenToolStripMenuItem_Click);
            // 
            // btnKundeNeu
            // 
            this.btnKundeNeu.BackColor = System.Drawing.Color.White;
            this.btnKundeNeu.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnKundeNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.btnKundeNeu.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnKundeNeu.Location = new System.Drawing.Point(22, 403);
            this.btnKundeNeu.Name = "btnKundeNeu";
            this.btnKundeNeu.Size = new System.Drawing.Size(145, 25);
            this.btnKundeNeu.TabIndex = 33;
            this.btnKundeNeu.Tag = "buttonDefault";
            this.btnKundeNeu.Text = "Neuer Kunde";
            this.btnKundeNeu.Visible = false;
            this.btnKundeNeu.Click += new System.EventHandler(this.btnKundeNeu_Click);
            // 
            // KundenUebersicht
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(731, 434);
            this.Controls.Add(this.btnKundeNeu);
            this.Controls.Add(this.btnSuchen);
            this.Controls.Add(this.txtSuchstring);
            this.Controls.Add(this.rdbKundenSuchen);
            this.Controls.Add(this.rdbAlleKundenAnzeigen);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.treeKunden);
            this.Name = "KundenUebersicht";
            this.Titel = "Kundenübersicht";
            this.Controls.SetChildIndex(this.treeKunden, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.rdbAlleKundenAnzeigen, 0);
            this.Controls.SetChildIndex(this.rdbKundenSuchen, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.txtSuchstring, 0);
            this.Controls.SetChildIndex(this.btnSuchen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnKundeNeu, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.flexGridcontextMenu.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

    }
}
