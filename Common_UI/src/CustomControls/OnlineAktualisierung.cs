/*
 * A settings panel for online updates: a checkbox for checking for a newer version at program
 * start, a combo for the reminder period when that automatic check fails, an embedded proxy
 * editor, and a button that saves the settings and opens the update dialog. The CustomSettings and
 * ProxySettings setters store the objects and refresh the editors through fillGUI, and the event
 * handlers write user edits back into customSettings. The updating flag blocks re-entrant fillGUI
 * calls and keeps programmatic combo changes from being written back. CustomSettings must be
 * assigned before ProxySettings or any user edit, because fillGUI and the handlers dereference it
 * unchecked.
 */
using System;
using System.ComponentModel;
using Infragistics.Win.Misc;
using Common_Base;
using Common_Base.Enums;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Entities;
using Common_UI.ApplicationImplementation.Base;
using Common_Base_Calc.Types.Enums;
using Infragistics.Win.UltraWinEditors;
using Common_Core.UserConfig.Util;

namespace Common_UI.CustomControls
{
    public class OnlineAktualisierung : UIBasisControl
    {
        private CustomSettings customSettings;

        private ProxySettings proxySettings;

        /// <summary>
        /// True while the control is writing into its own editors: fillGUI returns at once and the
        /// combo handler skips writing back.
        /// </summary>
        private bool updating;

        private UltraGroupBox grpEinstellungen;

        internal UltraCheckEditor chkAutoUpdate;

        internal UltraButton btnOnlineAktualisierung;

        internal UltraLabel Label47;

        internal ProxyEinstellungen proxyEinstellungen1;

        private IContainer components;

        private UltraPanel panelOnlineUpdateErinnerung;

        private UltraLabel label2;

        private UltraLabel label1;

        private UltraComboEditor cmbUpdateErinnerungZeitraum;

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public CustomSettings CustomSettings
        {
            get
            {
                return customSettings;
            }
            set
            {
                // A null assignment is ignored, so the previous object is kept.
                if (value != null)
                {
                    customSettings = value;
                    fillGUI();
                }
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ProxySettings ProxySettings
        {
            get
            {
                // Copies IP, port and use-proxy flag from the embedded editor into the held
                // object, so callers see edits made there; throws if ProxySettings was never
                // assigned.
                proxySettings.setProxyIP(proxyEinstellungen1.ProxySettings.getProxyIP());
                proxySettings.setProxyPort(proxyEinstellungen1.ProxySettings.getProxyPort());
                proxySettings.setUseProxy(proxyEinstellungen1.ProxySettings.isUseProxy());
                return proxySettings;
            }
            set
            {
                if (value != null)
                {
                    proxySettings = value;
                    proxyEinstellungen1.ProxySettings = proxySettings;
                    fillGUI();
                }
            }
        }

        public OnlineAktualisierung()
        {
            InitializeComponent();
            // Without an application context, key handling and the combo's data source are not set
            // up.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                registerKeyEventHandler(this);
                customInitialization();
            }
        }

        private void customInitialization()
        {
            // Guards the data-source binding so a ValueChanged raised here does not reach
            // customSettings, which is still unset.
            updating = true;
            cmbUpdateErinnerungZeitraum.DisplayMember = "Value";
            cmbUpdateErinnerungZeitraum.ValueMember = "Key";
            cmbUpdateErinnerungZeitraum.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(OnlineUpdateErinnerungsZeitraum));
            updating = false;
        }

        public override void fillGUI()
        {
            if (updating)
            {
                return;
            }
            updating = true;

            // With updating set, the combo handler does not write this value back; the checkbox
            // handler still runs, and its fillGUI call returns early.
            cmbUpdateErinnerungZeitraum.Value = customSettings.getOnlineUpdateErinnerungsZeitraum();

            chkAutoUpdate.Checked = customSettings.isCheckOnlineUpdate();

            updating = false;
        }

        private void chkAutoUpdate_CheckedChanged(object sender, EventArgs e)
        {
            customSettings.setCheckOnlineUpdate(chkAutoUpdate.Checked);
            // The reminder combo is only usable when the automatic check is on; the panel starts
            // disabled.
            panelOnlineUpdateErinnerung.Enabled = chkAutoUpdate.Checked;
            fillGUI();
        }

        private void btnOnlineAktualisierung_Click(object sender, EventArgs e)
        {
            // The settings held by UserConfigManager, not this control's fields, are saved, and
            // the embedded proxy values are stored and saved before the modal update dialog opens.
            btnOnlineAktualisierung.Enabled = false;
            CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
            UserConfigManager.getInstance().setProxySettings(proxyEinstellungen1.ProxySettings);
            ProxySettingsUtil.save(UserConfigManager.getInstance().getProxySettings());
            new Updatemanager.Updatemanager().ShowDialog();
            btnOnlineAktualisierung.Enabled = true;
        }

        private void cmbUpdateErinnerungZeitraum_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                // ValueMember is "Key", so Value holds the enum member itself and the cast is
                // direct.
                customSettings.setOnlineUpdateErinnerungsZeitraum((OnlineUpdateErinnerungsZeitraum)cmbUpdateErinnerungZeitraum.Value);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Note that the combo's ValueChanged event, not SelectedIndexChanged, is wired to
        /// cmbUpdateErinnerungZeitraum_SelectedIndexChanged.
        /// </summary>
        private void InitializeComponent()
        {
            grpEinstellungen = new Infragistics.Win.Misc.UltraGroupBox();
            panelOnlineUpdateErinnerung = new Infragistics.Win.Misc.UltraPanel();
            label2 = new Infragistics.Win.Misc.UltraLabel();
            label1 = new Infragistics.Win.Misc.UltraLabel();
            cmbUpdateErinnerungZeitraum = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            chkAutoUpdate = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            proxyEinstellungen1 = new Common_UI.CustomControls.ProxyEinstellungen();
            btnOnlineAktualisierung = new Infragistics.Win.Misc.UltraButton();
            Label47 = new Infragistics.Win.Misc.UltraLabel();
            grpEinstellungen.SuspendLayout();
            panelOnlineUpdateErinnerung.SuspendLayout();
            SuspendLayout();
            // grpEinstellungen
            grpEinstellungen.Controls.Add(panelOnlineUpdateErinnerung);
            grpEinstellungen.Controls.Add(chkAutoUpdate);
            grpEinstellungen.Controls.Add(proxyEinstellungen1);
            grpEinstellungen.Location = new System.Drawing.Point(3, 46);
            grpEinstellungen.Name = "grpEinstellungen";
            grpEinstellungen.Size = new System.Drawing.Size(501, 233);
            grpEinstellungen.TabIndex = 0;
            grpEinstellungen.TabStop = false;
            grpEinstellungen.Text = "Einstellungen";
            // panelOnlineUpdateErinnerung
            panelOnlineUpdateErinnerung.ClientArea.Controls.Add(label2);
            panelOnlineUpdateErinnerung.ClientArea.Controls.Add(label1);
            panelOnlineUpdateErinnerung.ClientArea.Controls.Add(cmbUpdateErinnerungZeitraum);
            panelOnlineUpdateErinnerung.Enabled = false;
            panelOnlineUpdateErinnerung.Location = new System.Drawing.Point(37, 40);
            panelOnlineUpdateErinnerung.Name = "panelOnlineUpdateErinnerung";
            panelOnlineUpdateErinnerung.Size = new System.Drawing.Size(458, 40);
            panelOnlineUpdateErinnerung.TabIndex = 5;
            // label2
            label2.AutoSize = true;
            label2.Location = new System.Drawing.Point(3, 20);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(127, 13);
            label2.TabIndex = 4;
            label2.Text = "eine Erinnerung anzeigen";
            // label1
            label1.AutoSize = true;
            label1.Location = new System.Drawing.Point(3, 4);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(252, 13);
            label1.TabIndex = 2;
            label1.Text = "Bei Fehlschlagen der automatischen Updateprüfung";
            // cmbUpdateErinnerungZeitraum
            cmbUpdateErinnerungZeitraum.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            cmbUpdateErinnerungZeitraum.Location = new System.Drawing.Point(346, 0);
            cmbUpdateErinnerungZeitraum.Name = "cmbUpdateErinnerungZeitraum";
            cmbUpdateErinnerungZeitraum.Size = new System.Drawing.Size(103, 21);
            cmbUpdateErinnerungZeitraum.TabIndex = 3;
            cmbUpdateErinnerungZeitraum.ValueChanged += new System.EventHandler(cmbUpdateErinnerungZeitraum_SelectedIndexChanged);
            // chkAutoUpdate
            chkAutoUpdate.AutoSize = true;
            chkAutoUpdate.Location = new System.Drawing.Point(24, 20);
            chkAutoUpdate.Name = "chkAutoUpdate";
            chkAutoUpdate.Size = new System.Drawing.Size(332, 17);
            chkAutoUpdate.TabIndex = 1;
            chkAutoUpdate.Text = "Automatisch bei Programmstart auf eine aktuellere Version prüfen";
            chkAutoUpdate.CheckedChanged += new System.EventHandler(chkAutoUpdate_CheckedChanged);
            // proxyEinstellungen1
            proxyEinstellungen1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            proxyEinstellungen1.Location = new System.Drawing.Point(21, 81);
            proxyEinstellungen1.Name = "proxyEinstellungen1";
            proxyEinstellungen1.Size = new System.Drawing.Size(474, 146);
            proxyEinstellungen1.TabIndex = 0;
            // btnOnlineAktualisierung
            btnOnlineAktualisierung.BackColor = System.Drawing.Color.White;
            btnOnlineAktualisierung.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            btnOnlineAktualisierung.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            btnOnlineAktualisierung.Location = new System.Drawing.Point(303, 3);
            btnOnlineAktualisierung.Name = "btnOnlineAktualisierung";
            btnOnlineAktualisierung.Size = new System.Drawing.Size(200, 25);
            btnOnlineAktualisierung.TabIndex = 8;
            btnOnlineAktualisierung.Tag = "buttonDefault";
            btnOnlineAktualisierung.Text = "Online-Aktualisierung";
            btnOnlineAktualisierung.Click += new System.EventHandler(btnOnlineAktualisierung_Click);
            // Label47
            Label47.Location = new System.Drawing.Point(0, 0);
            Label47.Name = "Label47";
            Label47.Size = new System.Drawing.Size(244, 23);
            Label47.TabIndex = 7;
            Label47.Text = "Prüfen auf eine aktuellere Version";
            // OnlineAktualisierung
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            Controls.Add(btnOnlineAktualisierung);
            Controls.Add(Label47);
            Controls.Add(grpEinstellungen);
            Name = "OnlineAktualisierung";
            Size = new System.Drawing.Size(507, 282);
            grpEinstellungen.ResumeLayout(false);
            grpEinstellungen.PerformLayout();
            panelOnlineUpdateErinnerung.ResumeLayout(false);
            panelOnlineUpdateErinnerung.PerformLayout();
            ResumeLayout(false);
        }
    }
}
