/*
 * Pairs a control name with a checked flag; the static helpers find an entry by name in a list of
 * such pairs.
 */
using System;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Base.Print
{
  public class PrintSettingsDetail
  {
    private String nameControl;
    private bool selected;

    public PrintSettingsDetail(String nameControl, bool selected)
    {
      this.nameControl = nameControl;
      this.selected = selected;
    }

    /// <summary>
    /// Gibt zurück, ob das Kontrollkästchen, das als Name übergeben wird auf gesetzt ist oder nicht!
    /// Ist der Name nicht vorhanden, wird false zurückgegeben!
    /// </summary>
    public static bool getPrintSetting(IListJN<PrintSettingsDetail> list, String name)
    {
      // Linear scan in which the first entry whose name equals name wins, using C# string ==,
      // which compares ordinally and case-sensitively. A missing name gives false, the same as an
      // unchecked one.
      for (int i = 0; i < list.size(); i++)
      {
        PrintSettingsDetail psd = list.get(i);
        if (psd.getNameControl() == name)
        {
          return psd.selected;
        }
      }
      return false;
    }

    /// <summary>
    /// Same match rule as getPrintSetting, but returns the entry itself or null, so callers can
    /// tell an absent name from an unchecked one.
    /// </summary>
    public static PrintSettingsDetail getPrintSettingDetail(IListJN<PrintSettingsDetail> list, String name)
    {
      for (int i = 0; i < list.size(); i++)
      {
        PrintSettingsDetail psd = list.get(i);
        if (psd.getNameControl() == name)
        {
          return psd;
        }
      }
      return null;
    }

    public void setNameControl(String value) { this.nameControl = value; }
    public String getNameControl() { return this.nameControl; }
    public void setChecked(bool value) { this.selected = value; }
    public bool isChecked() { return this.selected; }
  }
}
