// Stand-in for the Raccoom folder browser: a TreeView that shows the file system's folders, loading each level when it is expanded.
using System;
using System.Collections.Specialized;
using System.IO;
using System.Windows.Forms;

namespace Raccoom.Windows.Forms
{
    public enum CheckboxBehaviorMode
    {
        None,
        SingleChecked,
        RecursiveChecked
    }

    /// <summary>A tree node standing for one folder.</summary>
    public class TreeNodePath : TreeNode
    {
        public TreeNodePath(string text, string path) : base(text)
        {
            Path = path;
        }

        public string Path { get; }
    }

    /// <summary>Reads the folders below a path from the file system.</summary>
    public class TreeViewFolderBrowserDataProvider
    {
        public virtual string[] GetFolders(string path)
        {
            try
            {
                string[] folders = Directory.GetDirectories(path);
                Array.Sort(folders, StringComparer.CurrentCultureIgnoreCase);
                return folders;
            }
            catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException)
            {
                return new string[0];
            }
        }
    }

    public class TreeViewFolderBrowser : TreeView
    {
        private const string Placeholder = "...";
        private CheckboxBehaviorMode checkboxBehaviorMode;

        public TreeViewFolderBrowserDataProvider DataSource { get; set; }

        public Environment.SpecialFolder RootFolder { get; set; } = Environment.SpecialFolder.Desktop;

        /// <summary>The checked folders (with check boxes) or the selected folder.</summary>
        public StringCollection SelectedDirectories { get; set; } = new StringCollection();

        public CheckboxBehaviorMode CheckboxBehaviorMode
        {
            get => checkboxBehaviorMode;
            set
            {
                checkboxBehaviorMode = value;
                CheckBoxes = value != CheckboxBehaviorMode.None;
            }
        }

        /// <summary>
        /// Fills the tree with the root folder and the file system roots, then opens the tree down
        /// to the given folder; the user selects the folder.
        /// </summary>
        public void Populate(Environment.SpecialFolder folder)
        {
            if (DataSource == null)
            {
                DataSource = new TreeViewFolderBrowserDataProvider();
            }
            BeginUpdate();
            Nodes.Clear();
            string root = Environment.GetFolderPath(RootFolder);
            if (root.Length == 0 || !Directory.Exists(root))
            {
                root = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile);
            }
            Nodes.Add(CreateNode(root, System.IO.Path.GetFileName(root.TrimEnd(System.IO.Path.DirectorySeparatorChar))));
            foreach (string drive in Directory.GetLogicalDrives())
            {
                Nodes.Add(CreateNode(drive, drive));
            }
            EndUpdate();
            string target = Environment.GetFolderPath(folder);
            if (target.Length > 0)
            {
                ShowPath(target);
            }
        }

        protected override void OnBeforeExpand(TreeViewCancelEventArgs e)
        {
            if (e.Node is TreeNodePath node && node.Nodes.Count == 1 && node.Nodes[0].Text == Placeholder && !(node.Nodes[0] is TreeNodePath))
            {
                node.Nodes.Clear();
                foreach (string folder in DataSource.GetFolders(node.Path))
                {
                    TreeNodePath child = CreateNode(folder, System.IO.Path.GetFileName(folder));
                    child.Checked = SelectedDirectories.Contains(folder);
                    node.Nodes.Add(child);
                }
            }
            base.OnBeforeExpand(e);
        }

        protected override void OnAfterSelect(TreeViewEventArgs e)
        {
            if (CheckboxBehaviorMode == CheckboxBehaviorMode.None && e.Node is TreeNodePath node)
            {
                SelectedDirectories = new StringCollection { node.Path };
            }
            base.OnAfterSelect(e);
        }

        protected override void OnAfterCheck(TreeViewEventArgs e)
        {
            if (e.Node is TreeNodePath node)
            {
                if (node.Checked && !SelectedDirectories.Contains(node.Path))
                {
                    SelectedDirectories.Add(node.Path);
                }
                else if (!node.Checked)
                {
                    SelectedDirectories.Remove(node.Path);
                }
            }
            base.OnAfterCheck(e);
        }

        private TreeNodePath CreateNode(string path, string text)
        {
            TreeNodePath node = new TreeNodePath(text.Length == 0 ? path : text, path);
            node.Nodes.Add(Placeholder);
            return node;
        }

        /// <summary>Expands the nodes along the path and scrolls the deepest one found into view.</summary>
        private void ShowPath(string path)
        {
            TreeNodeCollection level = Nodes;
            TreeNodePath found = null;
            bool descended = true;
            while (descended)
            {
                descended = false;
                foreach (TreeNode item in level)
                {
                    if (item is TreeNodePath node && IsWithin(path, node.Path))
                    {
                        found = node;
                        node.Expand();
                        level = node.Nodes;
                        descended = !PathEquals(node.Path, path);
                        break;
                    }
                }
            }
            if (found != null)
            {
                found.EnsureVisible();
            }
        }

        private static bool PathEquals(string a, string b)
        {
            return string.Equals(a.TrimEnd(System.IO.Path.DirectorySeparatorChar), b.TrimEnd(System.IO.Path.DirectorySeparatorChar), StringComparison.OrdinalIgnoreCase);
        }

        private static bool IsWithin(string path, string folder)
        {
            string prefix = folder.TrimEnd(System.IO.Path.DirectorySeparatorChar) + System.IO.Path.DirectorySeparatorChar;
            return PathEquals(path, folder) || path.StartsWith(prefix, StringComparison.OrdinalIgnoreCase);
        }
    }
}
