/*
 * Lets the user pick a company, one of its program modules or a saved scenario from a tree, and
 * then either hand the choice back to the caller or delete it. fillGrid rebuilds the tree from the
 * customer list, filtered by the radio-button mode and the search text. Companies sit at the top,
 * with scenarios directly beneath them or grouped under program nodes, depending on how many
 * programs are configured. Opening loads the stored Kunde from the repository, sets its current
 * program and scenario from the selected node's position, and closes with DialogResult.OK so the
 * caller can read AusgewaehlterKunde. Deleting removes scenarios from both the in-memory program
 * data and the stored scenario management, deletes the company once no scenarios remain, and then
 * rebuilds the tree.
 */
using Common_Core.Model.Kundendaten;
using Common_Core.Repository;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;

using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_Base.Config;
using Common_Base.Application;
using Common_Base.Config.Entities.Types;

namespace Common_UI.ApplicationFrames
{
    public partial class UnternehmensUebersicht : UIDetailmasken
    {
        /// <summary>
        /// Manager singleton, assigned on each fillGrid run; the delete handler uses it, so it is
        /// only set once the tree has been built, which the constructor does.
        /// </summary>
        private Kundenverwaltung verwaltung;
        /// <summary>
        /// Set while the form itself rebuilds the tree or switches modes, so the radio-button
        /// CheckedChanged handlers do not start another toggleKundenSuche run.
        /// </summary>
        private bool updating = false;

        /// <summary>
        /// Result for the caller; oeffneKunde sets it before the dialog closes with OK.
        /// </summary>
        private Kunde ausgewaehlterKunde;
        /// <summary>
        /// True when the last fillGrid produced at least one company; btnSuchen_Click reads it to
        /// decide whether to show the "not found" message.
        /// </summary>
        private bool kundeGefunden;
        
        public UnternehmensUebersicht()
        {
            InitializeComponent();
            

            // updating stays set while the radio buttons are forced into "show all" mode, so their
            // CheckedChanged handlers do nothing during construction.
            this.updating = true;
            this.rdbAlleKundenAnzeigen.Checked = true;
            this.rdbKundenSuchen.Checked = false;

            // Builds the initial tree with all companies and assigns verwaltung.
            this.fillGrid();
            this.updating = false;
            // Runs with updating cleared; it rebuilds the tree once more and disables the search
            // box and button because "show all" is checked.
            this.toggleKundenSuche();
            this.setVisualStyle();

            // The window title comes from the application settings, not from the designer title.
            this.Text = ConfigManager.getInstance().getApplicationSettings().getApplicationName();
        }

        /// <summary>
        /// Null until oeffneKunde has run; after a close with OK it holds the loaded or newly
        /// created Kunde with its current program and scenario set.
        /// </summary>
        public Kunde AusgewaehlterKunde
        {
            get
            {
                return ausgewaehlterKunde;
            }
        }

        /// <summary>
        /// Rebuilds the whole tree from scratch. It picks the unfiltered or filtered company list
        /// by radio mode, records in kundeGefunden whether that list was empty, sorts it and adds
        /// one top-level node per company with its KundenInformationen as Tag.
        /// </summary>
        private void fillGrid()
        {
            // Clearing first drops all previous nodes, so any earlier selection is lost on every
            // rebuild.
            this.treeKunden.Nodes.Clear();
            
            this.verwaltung = Kundenverwaltung.getInstance();
            
            IListJN<KundenInformationen> kunden;

            // In search mode an empty search text yields an empty list, so kundeGefunden becomes
            // false even though no name was compared.
            if (this.rdbAlleKundenAnzeigen.Checked)
            {
                kunden = this.filterKundenListe(true);
                if (kunden.size() == 0)
                {
                    kundeGefunden = false;
                }
                else
                {
                    kundeGefunden = true;
                }
                
            }
            else
            {
                kunden = this.filterKundenListe(false);
                if (kunden.size() == 0)
                {
                    kundeGefunden = false;
                }
                else
                {
                    kundeGefunden = true;
                }
            }

            kunden.sort();

            for (int i = 0; i < kunden.size(); i++)
            {
                TreeNode node = new TreeNode();
                node.Text = kunden.get(i).getName();
                node.Tag = kunden.get(i);

                // Every listed company gets the default module as its current module when exactly
                // one program is configured, otherwise "BAVAGFR", while the tree is built. Deleting
                // or opening a scenario that sits directly under a company relies on this value.
                kunden.get(i).setAktuellesProgramm(ConfigManager.getInstance().getApplicationDefinition().getProgramme().size() == 1
                    ? ConfigManager.getInstance().getApplicationDefinition().getDefaultModul()
                    : ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVAGFR"));

                // Child nodes are built from the same KundenInformationen object whose current
                // program was just set above.
                this.fuelleSzenarien(kunden.get(i), node);

                this.treeKunden.Nodes.Add(node);

            }

            // Öffnen is enabled only when the tree reports a selected node; treeKunden_AfterSelect
            // runs the same check.
            if (validateControl())
            {
                this.btnOk.Enabled = true;
            }
            else
            {
                this.btnOk.Enabled = false;
            }
        }

        /// <summary>
        /// Returns a new list of company entries (getIsUnternehmen) from the Kunden singleton. With
        /// noFilter true the search text is ignored. Otherwise an empty search text returns an
        /// empty list, and any other text keeps entries whose name or first name starts with it,
        /// ignoring case: "ab" matches "ABC GmbH" but not "GmbH ABC".
        /// </summary>
        private IListJN<KundenInformationen> filterKundenListe(bool noFilter)
        {
            IListJN<KundenInformationen> toBeReturned = new ListJN<KundenInformationen>();
            string filter = this.txtSuchstring.Text;

            if (noFilter)
            {
                foreach (KundenInformationen kunde in Kunden.getInstance(false).getKundenInfo())
                {
                    if (kunde.getIsUnternehmen())
                    {
                        toBeReturned.add(kunde);
                    }
                }
                return toBeReturned;
            }
            else
            {
                if (filter.Equals(string.Empty))
                {
                    return toBeReturned;
                }
                foreach (KundenInformationen kunde in Kunden.getInstance(false).getKundenInfo())
                {
                    // StartsWith with ignoreCase true and a null culture compares using the
                    // current culture.
                    if (kunde.getName().StartsWith(filter, true, null) || kunde.getVorname().StartsWith(filter, true, null))
                    {

                        if (kunde.getIsUnternehmen())
                        {
                            toBeReturned.add(kunde);
                        }

                    }
                }
                return toBeReturned;
            }
        }

        /// <summary>
        /// Adds the child nodes under a company node. With exactly one configured program, scenario
        /// nodes (Tag SzenarioInformationen) go directly under the company. Otherwise a program
        /// node is inserted for each of the modules "BAVAGFR" and "VALNENO" that exists, with the
        /// scenarios beneath it. The open and delete handlers tell these layouts apart by whether a
        /// scenario's parent Tag is a company or a ProgrammModul.
        /// </summary>
        protected virtual void fuelleSzenarien(KundenInformationen k, TreeNode node)
        {
            if (ConfigManager.getInstance().getApplicationDefinition().getProgramme().size() == 1)
            {
                KundenProgramme kp = k.getKundenProgrammDaten(ConfigManager.getInstance().getApplicationDefinition().getDefaultModul().getProgrammIdentifier());

                for (int i = 0; i < kp.getSListe().size(); i++)
                {
                    TreeNode szenarioNode = new TreeNode();
                    szenarioNode.Text = kp.getSListe().get(i).getBezeichnung();
                    szenarioNode.Tag = kp.getSListe().get(i);
                    node.Nodes.Add(szenarioNode);
                    
                }

            }
            else
            {
                // In this layout only these two module identifiers get nodes; other configured
                // modules get none here.
                if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("BAVAGFR"))
                {
                    node.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVAGFR")));
                }
                if (ConfigManager.getInstance().getApplicationDefinition().isExistsProgrammModul("VALNENO"))
                {
                    node.Nodes.Add(createProgrammNode(k, ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("VALNENO")));
                }
            }
        }

        /// <summary>
        /// Builds one program node, named after the module and tagged with the ProgrammModul,
        /// holding one scenario node for each entry in the company's data for that module.
        /// </summary>
        private TreeNode createProgrammNode(KundenInformationen k, ProgrammModul modul)
 
        {
            KundenProgramme kp = k.getKundenProgrammDaten(modul.getProgrammIdentifier());
            TreeNode programmNode = new TreeNode();

            programmNode.Text = modul.getProgrammName();
            programmNode.Tag = modul;

            for (int i = 0; i < kp.getSListe().size(); i++)
            {
                TreeNode szenarioNode = new TreeNode();
                szenarioNode.Text = kp.getSListe().get(i).getBezeichnung();
                szenarioNode.Tag = kp.getSListe().get(i);
                programmNode.Nodes.Add(szenarioNode);

            }

            return programmNode;
        }

        /// <summary>
        /// Deletes whatever the selected node stands for, chosen by the type of its Tag, after a
        /// LoeschenHinweis confirmation returns OK. The tree is rebuilt at the end whether or not
        /// anything was deleted, but not when there is no selection or no Tag.
        /// </summary>
        private void tsmLoeschen_Click(object sender, EventArgs e)
        {
            if (this.treeKunden.SelectedNode == null)
            {
                return;
            }

            TreeNode node = this.treeKunden.SelectedNode;

            Object obj = node.Tag;
            if (obj == null)
            {
                return;
            }

            // A company node needs just one loescheKunde call on the manager.
            if (obj is KundenInformationen)
            {
                
                KundenInformationen kunde = (KundenInformationen)obj;
                string meldungstext = "Möchten Sie das Unternehmen \"" + kunde.getName() + "\" inkl. aller durchgeführten Beratungen wirklich löschen?";
                DialogResult result = new LoeschenHinweis(meldungstext).ShowDialog(this);
               
                if (result == System.Windows.Forms.DialogResult.OK)
                {
                    this.verwaltung.loescheKunde(kunde);
                }
            }
            if (obj is SzenarioInformationen)
            {
                SzenarioInformationen szenario = (SzenarioInformationen)obj;
                string meldungstext = "Möchten Sie das Szenario \"" + szenario.getBezeichnung() + "\" wirklich löschen?";
                DialogResult result = new LoeschenHinweis(meldungstext).ShowDialog(this);
                
                if (result == System.Windows.Forms.DialogResult.OK)
                {
                    KundenInformationen kunde;
                    // In the single-program layout the parent is the company, and its current
                    // program is the one fillGrid set. In the multi-program layout the grandparent
                    // is the company, and the parent's ProgrammModul becomes its current program,
                    // so the lookup below picks the right scenario list.
                    if (node.Parent.Tag is KundenInformationen)
                    {
                        kunde = (KundenInformationen)node.Parent.Tag;
                    }
                    else
                    {
                        kunde = (KundenInformationen)node.Parent.Parent.Tag;
                        kunde.setAktuellesProgramm((ProgrammModul)node.Parent.Tag);


                    }

                    // The scenario is removed in three places: the in-memory program data of the
                    // tree's KundenInformationen, the stored scenario management of the repository
                    // copy, and loescheSzenario on the manager.
                    KundenProgramme kp = kunde.getKundenProgrammDaten(kunde.getAktuellesProgramm().getProgrammIdentifier());
                    kp.deleteSzenarioInformation(szenario);
                    IKundeRepository kundenRepository = RepositoryFactory.getRepository<IKundeRepository>(typeof(IKundeRepository));
                    // A new instance of the configured customer class supplies the type for the
                    // repository lookup and is the fallback; if nothing is stored under the GUID,
                    // the scenario management is loaded and saved for this new instance.
                    Kunde kunde2 = (Kunde)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getKunde());
                    Kunde speicherKunde = kundenRepository.get(kunde.getKundenGuid(), kunde2.GetType());
                    if (speicherKunde != null)
                    {

                        kunde2 = speicherKunde;


                    }
                    // Both copies get the same current program before the scenario management is
                    // loaded and saved.
                    kunde2.setAktuellesProgramm(kunde.getAktuellesProgramm());

                    SzenarienVerwaltung sV = verwaltung.ladeSzenarienVerwaltung(kunde2);

                    sV.deleteSzenarioInformation(szenario);
                    verwaltung.speicherSzenarienVerwaltung(kunde2, sV);


                    verwaltung.loescheSzenario(kunde, szenario, kp.getAktuellesProgrammIdentifier());


                    // Counts the scenarios left across all of the company's program entries; the
                    // company is deleted once the total is zero or it has no program entries.
                    // Counts of 0 and 1 give 1, so the company stays; 0 and 0 give 0, so it is
                    // deleted.
                    if (kunde.getKPListe().size() > 0)
                    {
                        int szenarienInsgesamt = 0;
                        for (int i = 0; i < kunde.getKPListe().size(); i++)
                        {

                            szenarienInsgesamt += kunde.getKPListe().get(i).getSListe().size();

                        }
                        if (szenarienInsgesamt <= 0)
                        {
                            verwaltung.loescheKunde(kunde);
                        }
                    }
                    else
                    {
                        verwaltung.loescheKunde(kunde);
                    }


                  
                }
            }
            // Clears all of this company's scenarios for one module. The parent is taken to be the
            // company, because fuelleSzenarien places program nodes directly under companies.
            if (obj is ProgrammModul)
            {
                string meldungstext = "Wollen sie alle abgespeicherten Szenarien zu \"" + node.Text + "\" löschen?";
                DialogResult result = new LoeschenHinweis(meldungstext).ShowDialog(this);
                
                if (result == System.Windows.Forms.DialogResult.OK)
                {

                    KundenInformationen kunde = (KundenInformationen)node.Parent.Tag;
                    kunde.setAktuellesProgramm((ProgrammModul)node.Tag);
                    KundenProgramme kp = kunde.getKundenProgrammDaten(kunde.getAktuellesProgramm().getProgrammIdentifier());
                    IKundeRepository kundenRepository = RepositoryFactory.getRepository<IKundeRepository>(typeof(IKundeRepository));
                    Kunde kunde2 = (Kunde)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getKunde());
                    Kunde speicherKunde = kundenRepository.get(kunde.getKundenGuid(), kunde2.GetType());
                    if (speicherKunde != null)
                    {

                        kunde2 = speicherKunde;


                    }
                    kunde2.setAktuellesProgramm(kunde.getAktuellesProgramm());
                    SzenarienVerwaltung sV = verwaltung.ladeSzenarienVerwaltung(kunde2);


                    // Walks from the last index down, so a deletion only shifts positions already
                    // visited in case deleteSzenarioInformation removes the entry from this same
                    // list. Each scenario leaves the in-memory data, the loaded scenario
                    // management and the manager, and the management is saved once after the loop.
                    for (int i = kp.getSListe().size() - 1; i >= 0; i--)
                    {
                        SzenarioInformationen szenario = kp.getSListe().get(i);
                        
                        kp.deleteSzenarioInformation(szenario);
                        sV.deleteSzenarioInformation(szenario);
                        verwaltung.loescheSzenario(kunde, szenario, kp.getAktuellesProgrammIdentifier());
                    }

                    verwaltung.speicherSzenarienVerwaltung(kunde2, sV);

                    // Same rule as for a single scenario: with no scenarios left in any program,
                    // the company is deleted too.
                    if (kunde.getKPListe().size() > 0)
                    {
                        int szenarienInsgesamt = 0;
                        for (int i = 0; i < kunde.getKPListe().size(); i++)
                        {

                            szenarienInsgesamt += kunde.getKPListe().get(i).getSListe().size();

                        }
                        if (szenarienInsgesamt <= 0)
                        {
                            verwaltung.loescheKunde(kunde);
                        }
                    }
                    else
                    {
                        verwaltung.loescheKunde(kunde);
                    }


                    
                }
            }

            // Rebuilding also resets every company's current program, which the branches above may
            // have switched to a module taken from a program node.
            this.fillGrid();
        }
        /// <summary>
        /// Keeps Öffnen enabled only while a node is selected.
        /// </summary>
        private void treeKunden_AfterSelect(object sender, TreeViewEventArgs e)
        {
            this.treeKunden.SelectedNode = e.Node;
            if (validateControl())
            {
                this.btnOk.Enabled = true;
            }
            else
            {
                this.btnOk.Enabled = false;
            }
        }
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Cancel tells the caller to ignore AusgewaehlterKunde.
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            this.oeffneKunde();
        }
        /// <summary>
        /// Shared by the Öffnen button, the context menu and double-click. Loads the stored
        /// customer by GUID and the configured customer type, or keeps a new instance when none is
        /// stored. It then sets the current program and scenario according to the node kind and
        /// closes with OK.
        /// </summary>
        private void oeffneKunde()
        {
            KundenInformationen kunde;
            TreeNode node = this.treeKunden.SelectedNode;
            
            if (node == null)
            {
                return;
            }
            
            Object obj = node.Tag;

            // Replaced before the Tag check, so a node without a Tag leaves AusgewaehlterKunde as
            // a new empty instance while the dialog stays open.
            this.ausgewaehlterKunde = (Kunde)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getKunde());
            
            if (obj == null)
            {
                return;
            }

            IKundeRepository kundenRepository = RepositoryFactory.getRepository<IKundeRepository>(typeof(IKundeRepository));

            // A company selection clears program and scenario, so the caller receives the company
            // without a chosen module or scenario.
            if (obj is KundenInformationen)
            {
                kunde = (KundenInformationen)obj;
                
                Kunde kunde2 = kundenRepository.get(kunde.getKundenGuid(), this.ausgewaehlterKunde.GetType());
                
                if (kunde2 != null)
                {

                    this.ausgewaehlterKunde = kunde2;


                }
                this.ausgewaehlterKunde.setAktuellesProgramm(null);
                this.ausgewaehlterKunde.setSzenarioInformationen(null);
            }
            
            // The parent decides the program, as in the delete handler: the company's current
            // program from fillGrid in the single-program layout, or the parent's ProgrammModul in
            // the multi-program layout. The selected scenario is then attached.
            if (obj is SzenarioInformationen)
            {

                if (node.Parent.Tag is KundenInformationen)
                {
                    
                    kunde = (KundenInformationen)node.Parent.Tag;
                   
                    Kunde kunde3 = kundenRepository.get(kunde.getKundenGuid(), this.ausgewaehlterKunde.GetType());

                    if (kunde3 != null)
                    {

                        this.ausgewaehlterKunde = kunde3;


                    }
                    
                    this.ausgewaehlterKunde.setAktuellesProgramm(kunde.getAktuellesProgramm());
                }
                else
                {
                    kunde = (KundenInformationen)node.Parent.Parent.Tag;
                    Kunde kunde3 = kundenRepository.get(kunde.getKundenGuid(), this.ausgewaehlterKunde.GetType());

                    if (kunde3 != null)
                    {

                        this.ausgewaehlterKunde = kunde3;


                    }
                    this.ausgewaehlterKunde.setAktuellesProgramm((ProgrammModul)node.Parent.Tag);


                }
                this.ausgewaehlterKunde.setSzenarioInformationen((SzenarioInformationen)obj);
            }

            // A program node sets only the program; the scenario stays as loaded from the
            // repository.
            if (obj is ProgrammModul)
            {
                kunde = (KundenInformationen)node.Parent.Tag;
                Kunde kunde3 = kundenRepository.get(kunde.getKundenGuid(), this.ausgewaehlterKunde.GetType());

                if (kunde3 != null)
                {

                    this.ausgewaehlterKunde = kunde3;


                }

                this.ausgewaehlterKunde.setAktuellesProgramm((ProgrammModul)obj);

            }
            
            // Reached for every non-null Tag, including types that none of the branches above
            // handle.
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void oeffnenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            this.oeffneKunde();
        }

        /// <summary>
        /// Rebuilds the tree for the current radio mode and enables the search box and button only
        /// in search mode; updating is set meanwhile so the radio handlers stay quiet.
        /// </summary>
        private void toggleKundenSuche()
        {
            updating = true;
            this.fillGrid();
            if (this.rdbKundenSuchen.Checked)
            {
                this.txtSuchstring.Enabled = true;
                this.btnSuchen.Enabled = true;
            }
            else
            {
                this.txtSuchstring.Enabled = false;
                this.btnSuchen.Enabled = false;
            }
            updating = false;
        }
        /// <summary>
        /// True whenever any node is selected, so company, program and scenario nodes can all be
        /// opened.
        /// </summary>
        private bool validateControl()
        {
            if (this.treeKunden.SelectedNode == null)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// A switch between the two radio buttons raises CheckedChanged on both, so
        /// toggleKundenSuche and its tree rebuild run once for each.
        /// </summary>
        private void rdbAlleKundenAnzeigen_CheckedChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                this.toggleKundenSuche();
            }
        }

        private void rdbKundenSuchen_CheckedChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                this.toggleKundenSuche();
            }
        }

        /// <summary>
        /// In search mode the "not found" message also appears when the search text is empty.
        /// </summary>
        private void btnSuchen_Click(object sender, EventArgs e)
        {
            fillGrid();
            if (!kundeGefunden)
            {
                new CustomMessageBox("Es wurde kein Unternehmen mit den angegebenen Daten gefunden. Bitte überprüfen Sie Ihre Angaben.", "Hinweis").ShowDialog();
            }
           
        }

        /// <summary>
        /// Enter refreshes the filtered tree without the "not found" message that the Suchen button
        /// shows.
        /// </summary>
        private void txtSuchstring_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                fillGrid();
            }
        }

        private void treeKunden_DoubleClick(object sender, EventArgs e)
        {
            this.oeffneKunde();
        }

        /// <summary>
        /// Acts only on a selected node whose Tag is a string: the delete item is enabled when that
        /// node has children and disabled otherwise. For other Tags, including the company, program
        /// and scenario objects this form creates, the item keeps its previous enabled state.
        /// </summary>
        private void flexGridcontextMenu_Opening(object sender, CancelEventArgs e)
        {
            if (this.treeKunden.SelectedNode == null)
            {
                return;
            }
            TreeNode node = this.treeKunden.SelectedNode;
            
            Object obj = node.Tag;

            if (!(obj is string))
            {
                return;
            }

            if (node.Nodes.Count == 0)
            {
                this.tsmLoeschen.Enabled = false;
            }
            else
            {
                this.tsmLoeschen.Enabled = true;
            }
        }

        /// <summary>
        /// Selecting on every mouse click, including the right button, makes the context menu and
        /// its handlers act on the clicked node rather than the previous selection.
        /// </summary>
        private void treeKunden_NodeMouseClick(object sender, TreeNodeMouseClickEventArgs e)
        {
            if (e.Node != null)
            {
                this.treeKunden.SelectedNode = e.Node;
            }
        }


   
    }
}
