/*
 * Binds a ProxySettings object to a checkbox and four input fields, two-way. Assigning
 * ProxySettings calls fillGUI, which copies the settings into the fields and shows or hides them
 * and their labels by the use-proxy flag. Each event handler writes one field back into
 * proxySettings and then calls fillGUI again. ProxySettings must be assigned before any handler
 * runs, since every handler dereferences it.
 */
using Common_Core.UserConfig.Entities;
using Common_UI.ApplicationImplementation.Base;
using System;
using System.ComponentModel;

namespace Common_UI.CustomControls
{
    public partial class ProxyEinstellungen : UIBasisControl
    {
        ProxySettings proxySettings = null;
        /// <summary>
        /// Re-entry guard: setting chkUseProxy.Checked inside fillGUI raises CheckedChanged, whose
        /// handler calls fillGUI again; this flag makes that nested call return at once.
        /// </summary>
        private bool updating = false;

        public ProxyEinstellungen()
        {
            InitializeComponent();

            // With no application context, the constructor returns before key event handlers are
            // registered.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            registerKeyEventHandler(this);
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ProxySettings ProxySettings
        {
            get { return proxySettings; }
            set
            {
                // Assigning null is ignored, so the previous settings and display stay as they
                // are.
                if (value != null)
                {
                    proxySettings = value;
                    fillGUI();
                }
            }
        }

        public override void fillGUI()
        {
            if (updating)
            {
                return;
            }

            updating = true;

            chkUseProxy.Checked = proxySettings.isUseProxy();

            if (proxySettings.isUseProxy())
            {
                txtProxyAdresse.Visible = true;
                txtProxyPort.Visible = true;
                txtUser.Visible = true;
                txtPassword.Visible = true;

                txtProxyAdresse.Text = proxySettings.getProxyIP();                              
                // The port is stored as a string: an empty one leaves the editor's value
                // unchanged, and a non-numeric one makes Convert.ToInt32 throw.
                if (!string.IsNullOrEmpty(proxySettings.getProxyPort()))
                {
                    txtProxyPort.Value = Convert.ToInt32(proxySettings.getProxyPort());
                }
                txtUser.Text = proxySettings.getProxyUser();
                txtPassword.Text = proxySettings.getProxyPassword();

                lblAdresse.Visible = true;
                lblPort.Visible = true;
                lblUser.Visible = true;
                lblPassword.Visible = true;

            }
            else
            {
                // Only the display is cleared; the stored address, port, user and password stay in
                // proxySettings.
                txtProxyAdresse.Text = string.Empty;
                txtProxyPort.Value = 0;
                txtUser.Text = string.Empty;
                txtPassword.Text = string.Empty;

                txtProxyAdresse.Visible = false;
                txtProxyPort.Visible = false;
                txtUser.Visible = false;
                txtPassword.Visible = false;
                
                lblAdresse.Visible = false;
                lblPort.Visible = false;
                lblUser.Visible = false;
                lblPassword.Visible = false;

            }

            updating = false;
        }

        private void chkUseProxy_CheckedChanged(object sender, EventArgs e)
        {
            proxySettings.setUseProxy(chkUseProxy.Checked);
            fillGUI();
        }

        private void txtProxyAdresse_Validated(object sender, EventArgs e)
        {
            proxySettings.setProxyIP(txtProxyAdresse.Text);
            fillGUI();
        }

        private void txtProxyPort_Validated(object sender, EventArgs e)
        {
            // The designer limits this editor to 0 to 65535, so the stored string is a number in
            // that range.
            proxySettings.setProxyPort(txtProxyPort.Value.ToString());
            fillGUI();
        }

        private void txtUser_Validated(object sender, EventArgs e)
        {
            proxySettings.setProxyUser(txtUser.Text);
            fillGUI();
        }

        private void txtPassword_Validated(object sender, EventArgs e)
        {
            proxySettings.setProxyPassword(txtPassword.Text);
            fillGUI();
        }

    }
}
