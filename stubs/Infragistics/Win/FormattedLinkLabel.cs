// Stand-in for the Infragistics WinForms controls: link label whose Value is formatted text with <a href> links.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Infragistics.Win.FormattedLinkLabel
{
    public enum UnderlineLink { Default, Always, WhenHovered, Never }

    public class LinkClickedEventArgs : EventArgs
    {
        public LinkClickedEventArgs(string linkRef, string linkText)
        {
            LinkRef = linkRef;
            LinkText = linkText;
        }

        public string LinkRef { get; private set; }
        public string LinkText { get; private set; }
    }

    public delegate void LinkClickedEventHandler(object sender, LinkClickedEventArgs e);

    /// <summary>Shows the text of Value with its &lt;a href&gt; parts as links; clicking one raises LinkClicked.</summary>
    public class UltraFormattedLinkLabel : LinkLabel, ISupportInitialize
    {
        private readonly AppearanceSlot appearance;
        private object value;
        private UnderlineLink underlineLinks;

        public new event LinkClickedEventHandler LinkClicked;

        public UltraFormattedLinkLabel()
        {
            appearance = new AppearanceSlot(this, true);
        }

        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool UseAppStyling { get; set; }

        public UnderlineLink UnderlineLinks
        {
            get { return underlineLinks; }
            set
            {
                underlineLinks = value;
                LinkBehavior = value == UnderlineLink.Never ? LinkBehavior.NeverUnderline
                    : value == UnderlineLink.WhenHovered ? LinkBehavior.HoverUnderline : LinkBehavior.SystemDefault;
            }
        }

        public object Value
        {
            get { return value; }
            set
            {
                this.value = value;
                string markup = value == null ? string.Empty : value.ToString();
                string plain = string.Empty;
                int last = 0;
                var links = new System.Collections.Generic.List<Tuple<int, int, LinkClickedEventArgs>>();
                // Only an <a href> whose target is in double quotes becomes a link; every other
                // tag is dropped and entities are decoded, so the bold, italic and font formatting
                // that the Infragistics control draws is lost. For example, "<b>Hi</b> <a
                // href=\"x\">go</a>" shows "Hi go" with a link at offset 3, length 2.
                foreach (Match m in Regex.Matches(markup, "<a\\s+href=\"([^\"]*)\"\\s*>(.*?)</a>", RegexOptions.IgnoreCase | RegexOptions.Singleline))
                {
                    plain += StripTags(markup.Substring(last, m.Index - last));
                    string text = StripTags(m.Groups[2].Value);
                    links.Add(Tuple.Create(plain.Length, text.Length, new LinkClickedEventArgs(m.Groups[1].Value, text)));
                    plain += text;
                    last = m.Index + m.Length;
                }
                plain += StripTags(markup.Substring(last));
                Text = plain;
                Links.Clear();
                foreach (var l in links) Links.Add(l.Item1, l.Item2, l.Item3);
            }
        }

        private static string StripTags(string s)
        {
            return System.Net.WebUtility.HtmlDecode(Regex.Replace(s, "<[^>]*>", string.Empty));
        }

        protected override void OnLinkClicked(LinkLabelLinkClickedEventArgs e)
        {
            base.OnLinkClicked(e);
            LinkClickedEventArgs args = e.Link.LinkData as LinkClickedEventArgs ?? new LinkClickedEventArgs(null, Text);
            if (LinkClicked != null) LinkClicked(this, args);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
