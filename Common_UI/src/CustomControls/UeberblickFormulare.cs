/*
 * Shows one folder as a tile list with shell icons and lets the user open, browse into or delete
 * its entries. SetData stores the base folder and lists it through ladeVerzeichnis, which keeps
 * each entry's full path in its Tag. Icons come from SHGetFileInfo and are cached per extension in
 * imageMap. Double-click and Enter go through starteDatei. Delete works only when SetData enabled
 * it.
 */
using System;
using System.Collections;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Common_Base.Application;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Util;
using ICSharpCode.SharpZipLib.Zip;

namespace Common_UI.CustomControls
{
    public partial class UeberblickFormulare : UIBasisControl
    {
        /// <summary>
        /// Managed layout of the record that SHGetFileInfo fills in; the two strings are marshalled
        /// as fixed buffers of 260 and 80 characters.
        /// </summary>
        [StructLayout(LayoutKind.Sequential)]
        internal struct SHFILEINFO
        {
            public IntPtr hIcon;

            public IntPtr iIcon;

            public uint dwAttributes;

            [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 260)]
            public string szDisplayName;

            [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 80)]
            public string szTypeName;
        }

        [DllImport("shell32.dll")]
        internal static extern IntPtr SHGetFileInfo(
            string pszPath,
            uint dwFileAttributes,
            ref SHFILEINFO psfi,
            uint cbSizeFileInfo,
            uint uFlags);

        /// <summary>
        /// Flag that asks SHGetFileInfo to put an icon handle into hIcon.
        /// </summary>
        private const uint m_SHGFI_ICON = 0x100;
        private const uint m_SHGFI_LARGEICON = 0x0;
        /// <summary>
        /// Folder given to SetData; loescheDateien reloads this folder, not a subfolder opened
        /// later by double-click or Enter.
        /// </summary>
        private string mBasisVerzeichnis;
        private Boolean enableDelete = false;

        /// <summary>
        /// Maps an extension key, or ".dir" for folders, to an image index in Iconlist, so each key
        /// asks the shell for an icon only once.
        /// </summary>
        readonly Hashtable imageMap =
            new Hashtable();


        public UeberblickFormulare()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Does nothing while no application context exists; in that case enableDelete also keeps
        /// its previous value.
        /// </summary>
        public void SetData(string path, Boolean enableDelete1 = false)
        {
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            mBasisVerzeichnis = path;
            ladeVerzeichnis(mBasisVerzeichnis);
            enableDelete = enableDelete1;
        }
        /// <summary>
        /// Only hIcon is read from the filled record; the handle that SHGetFileInfo returns is not
        /// used.
        /// </summary>
        private Icon GetDefaultIcon(
            string arg)
        {
            IntPtr imageListHandle;
            var shinfo = new SHFILEINFO
            {
                szDisplayName = "\0",
                szTypeName = "\0"
            };
            imageListHandle = SHGetFileInfo(
                arg,
                0,
                ref shinfo,
                (uint)Marshal.SizeOf(shinfo),
                m_SHGFI_ICON);
            return Icon.FromHandle(shinfo.hIcon);
        }

        /// <summary>
        /// The first path seen for a key decides the icon for every later entry with that key. For
        /// example, a.pdf and then b.pdf both get the index stored for a.pdf, and all files without
        /// an extension share the key "".
        /// </summary>
        private int getImageIndex(
            string name,
            string extension)
        {
            if (imageMap.ContainsKey(extension))
            {
                return (int)imageMap[extension];
            }
            else
            {
                Icon ico = GetDefaultIcon(name);
                if (ico == null)
                {
                    return 0;
                }
                Iconlist.Images.Add(ico);
                var idx = Iconlist.Images.Count - 1;
                imageMap.Add(extension, idx);
                return idx;
            }
        }
        /// <summary>
        /// Rebuilds the whole list, with subfolders first and then files.
        /// </summary>
        private void ladeVerzeichnis(string name)
        {
            var diCurrent = new DirectoryInfo(name);
            listView1.Items.Clear();

            foreach (DirectoryInfo subDir in diCurrent.GetDirectories())
            {
                ListViewItem item = new ListViewItem();
                item.Text = subDir.Name;
                item.Tag = subDir.FullName;
                item.ImageIndex = getImageIndex(subDir.FullName, ".dir");
                // Add Items object to listview...
                listView1.Items.Add(item);
            }


            // Find and enlist all files in 'CurrentDirectory'...
            foreach (FileInfo fi in diCurrent.GetFiles())
            {

                // Add file to listview...
                ListViewItem item = new ListViewItem();
                item.Text = fi.Name;
                item.Tag = fi.FullName;
                item.ImageIndex = getImageIndex(fi.FullName, fi.Extension);
                // Add Items object to listview...
                listView1.Items.Add(item);
            }
        }

        private void starteDatei(string name)
        {
            // A path that is an existing folder replaces the current list.
            if (Directory.Exists(name))
            {
                ladeVerzeichnis(name);
                return;
            }
            ExternProzessStarter.openFile(name);
        }

        private void listView1_DoubleClick(object sender, EventArgs e)
        {
            ListViewItem i = listView1.SelectedItems[0];
            starteDatei(i.Tag.ToString());
        }

        private void listView1_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter does nothing when no item is selected and opens only the first selected item.
            if (e.KeyCode == Keys.Return)
            {
                if (listView1.SelectedItems.Count == 0)
                {
                    return;
                }
                ListViewItem i = listView1.SelectedItems[0];
                starteDatei(i.Tag.ToString());
                return;
            }
            if ((enableDelete) && (e.KeyCode == Keys.Delete))
            {
                loescheDateien();
            }

        }

        /// <summary>
        /// Folders are deleted together with their contents. Afterwards the list is rebuilt from
        /// the base folder, so the view returns there.
        /// </summary>
        public void loescheDateien()
        {
            foreach (ListViewItem i in listView1.SelectedItems)
            {
                if (Directory.Exists(i.Tag.ToString()))
                {
                    Directory.Delete(i.Tag.ToString(), true);
                    continue;
                }
                FileInfo fileName1 = new FileInfo(i.Tag.ToString());
                fileName1.Delete();
            }
            ladeVerzeichnis(mBasisVerzeichnis);
        }

    }
}
