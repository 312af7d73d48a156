/*
 * Shows a read-only rich-text help page whose file name is built from a directory path and an
 * identifier, with a fixed message when no such file exists. The constructors chain from the
 * simplest upward, so each overload runs all the earlier steps and then overrides one more value.
 * Path and Identifier can also be changed after construction, because the file is read only in the
 * Load event. Links inside the text are passed to ExternProzessStarter when clicked.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using EvraRia.IO;
using Common_Base.Config;
using Common_UI.Util;

namespace Common_UI.ApplicationFrames
{
  public partial class RTFInfoBox : UIDetailmasken
  {
    /// <summary>
    /// Default CTOR
    /// </summary>
    public RTFInfoBox() : base()
    {
      InitializeComponent();
      setVisualStyle();
    }

    /// <summary>
    /// Parameter CTOR
    /// </summary>
    /// <param name="identifier">ID</param>
    public RTFInfoBox(string identifier)
      : this()
    {
      mIdentifier = identifier;

      // Clears the "Information" captions set in InitializeComponent, so the identifier-only
      // overload shows an empty title.
      Text = "";
      lblTitel.Text = "";

    }

    public RTFInfoBox(string identifier, string label)
      : this(identifier)
    {
      Text = label;
      lblTitel.Text = label;
    }

    public RTFInfoBox(string identifier, string label, string windowLabel)
      : this(identifier, label)
    {
      // Changes only the window caption; the header label keeps the value of label.
      Text = windowLabel;
    }

    public RTFInfoBox(string identifier, string label, string windowLabel, int width)
      : this(identifier, label, windowLabel)
    {
      Width = width;
    }

    public RTFInfoBox(string identifier, string label, string windowLabel, String path)
      : this(identifier, label, windowLabel)
    {
      // Replaces the default directory that the field initializer reads from the application
      // settings.
      mPath = path;
    }

    public String Path
    {
      get { return mPath; }
      set { mPath = value; }
    }

    public String Identifier
    {
      get { return mIdentifier; }
      set { mIdentifier = value; }
    }

    private void btnOk_Click(object sender, EventArgs e)
    {
      DialogResult = DialogResult.OK;
      Close();
    }

    private void RTFInfoBox_Load(object sender, EventArgs e)
    {
      // The path and identifier are joined with no separator, so Path must end with one; for
      // example "help\" and "tax" give "help\tax.rtf".
      String r = Path + Identifier + ".rtf";

      if (FileUtilJN.existsFile(r))
      {
        richTextBox1.LoadFile(r);
      }
      else
      {
        richTextBox1.Text = "Zu diesem Thema sind leider keine weiteren Informationen verfügbar.";
      }
    }

    private void richTextBox1_LinkClicked(object sender, LinkClickedEventArgs e)
    {
      ExternProzessStarter.openLink(e.LinkText);
    }

  }
}
