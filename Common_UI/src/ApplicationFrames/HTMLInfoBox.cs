using System;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Common_Base.Config;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Util;
using EvraRia.IO;

namespace Common_UI.ApplicationFrames
{
  /// <summary>
  /// Info box that shows the help text "&lt;identifier&gt;.htm" from the info-box texts folder of
  /// the help path. The page is shown as its text (paragraphs and line breaks kept, links
  /// clickable); a missing page gives the same notice as RTFInfoBox.
  /// </summary>
  public partial class HTMLInfoBox : UIDetailmasken
  {
    protected string mIdentifier = string.Empty;

    public HTMLInfoBox() : base()
    {
      InitializeComponent();
      setVisualStyle();
    }

    public HTMLInfoBox(string identifier, string label, string windowLabel)
      : this()
    {
      mIdentifier = identifier;
      lblTitel.Text = label;
      // Only the window caption changes; the header label keeps the label.
      Text = windowLabel;
    }

    public HTMLInfoBox(string identifier, string label, string windowLabel, int width)
      : this(identifier, label, windowLabel)
    {
      Width = width;
    }

    public HTMLInfoBox(string identifier, string label, string windowLabel, int width, int height)
      : this(identifier, label, windowLabel, width)
    {
      Height = height;
    }

    /// <summary>
    /// The page's text: script and style blocks dropped, line breaks, paragraphs, list items and
    /// table rows as new lines, the other tags removed and entities decoded.
    /// </summary>
    private static string getText(string html)
    {
      string text = Regex.Replace(html, @"<(script|style|head)[^>]*>.*?</\1\s*>", string.Empty, RegexOptions.Singleline | RegexOptions.IgnoreCase);
      text = Regex.Replace(text, @"\s+", " ");
      text = Regex.Replace(text, @"<(br|/p|/div|/tr|/h[1-6])\b[^>]*>", "\n", RegexOptions.IgnoreCase);
      text = Regex.Replace(text, @"<li\b[^>]*>", "\n• ", RegexOptions.IgnoreCase);
      text = Regex.Replace(text, @"<[^>]+>", string.Empty);
      text = System.Net.WebUtility.HtmlDecode(text);
      text = Regex.Replace(text, @"[ \t]*\n[ \t]*", "\n");
      return Regex.Replace(text, @"\n{3,}", "\n\n").Trim();
    }

    private void HTMLInfoBox_Load(object sender, EventArgs e)
    {
      string path = ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath() + mIdentifier + ".htm";
      if (FileUtilJN.existsFile(path))
      {
        webBrowser1.Text = getText(System.IO.File.ReadAllText(path));
      }
      else
      {
        webBrowser1.Text = "Zu diesem Thema sind leider keine weiteren Informationen verfügbar.";
      }
    }

    private void btnOk_Click(object sender, EventArgs e)
    {
      DialogResult = DialogResult.OK;
      Close();
    }

    private void webBrowser1_LinkClicked(object sender, LinkClickedEventArgs e)
    {
      ExternProzessStarter.openLink(e.LinkText);
    }
  }
}
