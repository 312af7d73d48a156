// Stand-in for the Infragistics WinForms controls: tab control on the standard TabControl, whose tab list (with hidden tabs) drives the shown pages.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabControl
{
    /// <summary>
    /// Tabs are built on the WinForms TabControl: each UltraTab holds its page, and adding,
    /// removing, moving, hiding or re-paging a tab that belongs to a control calls SyncPages.
    /// SyncPages rebuilds TabPages from the visible tabs in list order only when they differ from
    /// what is shown, then reports any changed selection through SelectedTabChanged. Between
    /// BeginInit and EndInit no syncing happens, and the sync run by EndInit raises no event. The
    /// controls collection keeps pages and the shared page out of the shown children until a tab
    /// shows them, and picking a disabled tab is cancelled.
    /// </summary>
    public class UltraTab
    {
        private UltraTabPageControl tabPage;
        private bool visible = true;
        private bool enabled = true;
        private string text;
        private readonly AppearanceSlot appearance = new AppearanceSlot(null, false);

        public UltraTab() { }
        public UltraTab(string key, string text) { Key = key; this.text = text; }

        public string Key { get; set; }
        public object Tag { get; set; }
        public string ToolTipText { get; set; }
        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public UltraTabControl TabControl { get; internal set; }
        public int Index { get { return TabControl == null ? -1 : TabControl.Tabs.IndexOf(this); } }

        public string Text
        {
            get { return text; }
            set { text = value; if (tabPage != null) tabPage.Text = value; }
        }

        public UltraTabPageControl TabPage
        {
            get { return tabPage; }
            set
            {
                tabPage = value;
                if (value != null) { value.Tab = this; value.Text = text; }
                if (TabControl != null) TabControl.SyncPages();
            }
        }

        public bool Visible
        {
            get { return visible; }
            set { visible = value; if (TabControl != null) TabControl.SyncPages(); }
        }

        public bool Enabled
        {
            get { return enabled; }
            set { enabled = value; if (tabPage != null) tabPage.Enabled = value; }
        }

        public bool Selected
        {
            get { return TabControl != null && TabControl.SelectedTab == this; }
            set { if (value && TabControl != null) TabControl.SelectedTab = this; }
        }

        public bool Active
        {
            get { return Selected; }
            set { Selected = value; }
        }

        /// <summary>Moves this tab before or after another tab of the same control.</summary>
        public void Reposition(UltraTab tab, RelativePosition position)
        {
            if (TabControl == null || tab == null || tab == this) return;
            TabControl.Tabs.Move(this, tab, position == RelativePosition.Before || position == RelativePosition.BeforeTab);
        }

        public override string ToString() { return text ?? Key ?? base.ToString(); }
    }

    public class UltraTabPageControl : TabPage
    {
        public UltraTab Tab { get; internal set; }
        public UltraTabControl TabControl { get { return Tab == null ? null : Tab.TabControl; } }
    }

    /// <summary>The page of controls shared by the tabs; the tab control keeps it aside, it is not a tab.</summary>
    public class UltraTabSharedControlsPage : UltraTabPageControl
    {
    }

    public class SelectedTabChangedEventArgs : EventArgs
    {
        public SelectedTabChangedEventArgs(UltraTab tab, UltraTab previousSelectedTab)
        {
            Tab = tab;
            PreviousSelectedTab = previousSelectedTab;
        }

        public UltraTab Tab { get; private set; }
        public UltraTab PreviousSelectedTab { get; private set; }
    }

    public delegate void SelectedTabChangedEventHandler(object sender, SelectedTabChangedEventArgs e);

    public class UltraTabsCollection : IEnumerable
    {
        private readonly UltraTabControl owner;
        private readonly List<UltraTab> tabs = new List<UltraTab>();

        internal UltraTabsCollection(UltraTabControl owner) { this.owner = owner; }

        public int Count { get { return tabs.Count; } }
        public UltraTab this[int index] { get { return tabs[index]; } }
        public UltraTab this[string key] { get { return tabs.Find(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase)); } }

        public UltraTab Add() { return Add(null, null); }
        public UltraTab Add(string key) { return Add(key, key); }

        public UltraTab Add(string key, string text)
        {
            UltraTab tab = new UltraTab(key, text);
            if (tab.TabPage == null)
            {
                tab.TabPage = new UltraTabPageControl();
            }
            Add(tab);
            return tab;
        }

        public int Add(UltraTab tab)
        {
            tab.TabControl = owner;
            tabs.Add(tab);
            owner.SyncPages();
            return tabs.Count - 1;
        }

        public void AddRange(UltraTab[] newTabs)
        {
            foreach (UltraTab tab in newTabs) { tab.TabControl = owner; tabs.Add(tab); }
            owner.SyncPages();
        }

        public void Remove(UltraTab tab)
        {
            if (tabs.Remove(tab)) { tab.TabControl = null; owner.SyncPages(); }
        }

        public void RemoveAt(int index) { Remove(tabs[index]); }

        public void Clear()
        {
            foreach (UltraTab tab in tabs) tab.TabControl = null;
            tabs.Clear();
            owner.SyncPages();
        }

        public bool Exists(string key) { return this[key] != null; }
        public bool Contains(UltraTab tab) { return tabs.Contains(tab); }
        public int IndexOf(UltraTab tab) { return tabs.IndexOf(tab); }

        internal void Move(UltraTab tab, UltraTab target, bool before)
        {
            tabs.Remove(tab);
            int i = tabs.IndexOf(target);
            tabs.Insert(before ? i : i + 1, tab);
            owner.SyncPages();
        }

        public IEnumerator GetEnumerator() { return tabs.GetEnumerator(); }
    }

    /// <summary>Tab control whose Tabs list decides which pages show; hidden tabs take their page out of the TabControl.</summary>
    public class UltraTabControl : TabControl, ISupportInitialize
    {
        private readonly UltraTabsCollection tabs;
        private readonly AppearanceSlot appearance, activeTabAppearance, hotTrackAppearance;
        private UltraTabSharedControlsPage sharedControlsPage;
        private UltraTab selectedTab;
        private int syncing;
        private bool initializing;
        private bool endingInit;

        public event SelectedTabChangedEventHandler SelectedTabChanged;

        public UltraTabControl()
        {
            tabs = new UltraTabsCollection(this);
            appearance = new AppearanceSlot(this, true);
            activeTabAppearance = new AppearanceSlot(this, false);
            hotTrackAppearance = new AppearanceSlot(this, false);
        }

        public UltraTabsCollection Tabs { get { return tabs; } }
        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public AppearanceBase ActiveTabAppearance { get { return activeTabAppearance.Value; } set { activeTabAppearance.Value = value; } }
        public AppearanceBase HotTrackAppearance { get { return hotTrackAppearance.Value; } set { hotTrackAppearance.Value = value; } }
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool UseAppStyling { get; set; }
        public int MinTabWidth { get; set; }
        public Infragistics.Win.Misc.Margins TabPageMargins { get; } = new Infragistics.Win.Misc.Margins();

        public UltraTabSharedControlsPage SharedControlsPage
        {
            get { return sharedControlsPage; }
            set { sharedControlsPage = value; }
        }

        internal List<UltraTab> VisibleTabs
        {
            get { return new List<UltraTab>(EnumerateTabs()).FindAll(t => t.Visible && t.TabPage != null); }
        }

        private IEnumerable<UltraTab> EnumerateTabs()
        {
            foreach (UltraTab t in tabs) yield return t;
        }

        public UltraTab SelectedTab
        {
            get { return selectedTab; }
            set
            {
                if (value == null || value.TabPage == null || !value.Visible) return;
                base.SelectedTab = value.TabPage;
                if (selectedTab != value) ChangeSelection(value);
            }
        }

        public UltraTab ActiveTab
        {
            get { return SelectedTab; }
            set { SelectedTab = value; }
        }

        protected override Control.ControlCollection CreateControlsInstance()
        {
            return new PageCollection(this);
        }

        /// <summary>Shows the pages of the visible tabs, in the order of Tabs.</summary>
        internal void SyncPages()
        {
            if (initializing) return;
            List<UltraTab> visible = VisibleTabs;
            bool same = visible.Count == TabPages.Count;
            for (int i = 0; same && i < visible.Count; i++) same = TabPages[i] == visible[i].TabPage;
            if (!same)
            {
                UltraTab keep = selectedTab;
                syncing++;
                try
                {
                    SuspendLayout();
                    // A page taken out while it holds the focus makes Mono's TabControl enter itself
                    // with the old selected index, which no page has any more (ArgumentOutOfRange),
                    // so the tab control takes the focus first.
                    if (ContainsFocus) Focus();
                    TabPages.Clear();
                    foreach (UltraTab t in visible) TabPages.Add(t.TabPage);
                    if (keep != null && visible.Contains(keep)) base.SelectedTab = keep.TabPage;
                    ResumeLayout();
                }
                finally { syncing--; }
            }
            UltraTab now = base.SelectedTab == null ? null : ((UltraTabPageControl)base.SelectedTab).Tab;
            if (now != selectedTab) ChangeSelection(now);
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (syncing > 0) return;
            UltraTab now = base.SelectedTab == null ? null : ((UltraTabPageControl)base.SelectedTab).Tab;
            if (now != selectedTab) ChangeSelection(now);
        }

        protected override void OnSelecting(TabControlCancelEventArgs e)
        {
            base.OnSelecting(e);
            UltraTabPageControl page = e.TabPage as UltraTabPageControl;
            if (page != null && page.Tab != null && syncing == 0)
            {
                if (!page.Tab.Enabled) e.Cancel = true;
            }
        }

        private void ChangeSelection(UltraTab now)
        {
            UltraTab previous = selectedTab;
            selectedTab = now;
            if (!endingInit) OnSelectedTabChanged(new SelectedTabChangedEventArgs(now, previous));
        }

        protected virtual void OnSelectedTabChanged(SelectedTabChangedEventArgs e)
        {
            if (SelectedTabChanged != null) SelectedTabChanged(this, e);
        }

        public void BeginInit() { initializing = true; }

        /// <summary>The selection made by initialisation raises no SelectedTabChanged.</summary>
        public void EndInit()
        {
            initializing = false;
            endingInit = true;
            try { SyncPages(); } finally { endingInit = false; }
        }

        /// <summary>Controls collection that keeps tab pages (and the shared page) aside until their tab shows them.</summary>
        private sealed class PageCollection : TabControl.ControlCollection
        {
            private readonly UltraTabControl owner;

            public PageCollection(UltraTabControl owner) : base(owner) { this.owner = owner; }

            public override void Add(Control value)
            {
                if (value is UltraTabSharedControlsPage)
                {
                    if (owner.sharedControlsPage == null) owner.sharedControlsPage = (UltraTabSharedControlsPage)value;
                    return;
                }
                UltraTabPageControl page = value as UltraTabPageControl;
                if (page != null && owner.syncing == 0)
                {
                    if (page.Tab != null && page.Tab.TabControl == owner) owner.SyncPages();
                    return;
                }
                base.Add(value);
            }

            /// <summary>A page kept aside has no place among the shown children to change.</summary>
            public override void SetChildIndex(Control child, int newIndex)
            {
                if (child is UltraTabPageControl && !Contains(child)) return;
                base.SetChildIndex(child, newIndex);
            }
        }
    }
}
