/*
 * Maps enum values to display texts taken from enums.xml and from the application definition's
 * enum lists, and keeps every answer in static caches for the life of the process.
 * getAllSortedByType reads the XML file once and groups its entries by enum type name.
 * getEnumTextPair resolves one value against that grouping, the not-allowed list and the
 * other-text list. getAvailableEnumsWithText and getDisplayItems build text lists for a whole enum
 * type on top of it. Nothing clears the caches, so configuration changed after a lookup is not
 * seen.
 */
using System;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Types.Chart.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.IO;
using EvraRia.Util;

namespace Common_Base.Enums
{
  public static class EnumTextPairProvider
  {
    /// <summary>
    /// RESOLVED holds hits and NOT_RESOLVABLE holds misses; the early checks mean a value is added
    /// to at most one of them.
    /// </summary>
    private static readonly IMapJN<System.Enum, EnumTextPair> RESOLVED = new MapJN<System.Enum, EnumTextPair>();
    private static readonly IListJN<System.Enum> NOT_RESOLVABLE = new ListJN<System.Enum>();
    private static readonly IMapJN<Type, IListJN<KeyValuePairJN<System.Enum, String>>> AVAILABLE_ENUMS_WITH_TEXT = new MapJN<Type, IListJN<KeyValuePairJN<System.Enum, String>>>();
    private static IMapJN<String, IListJN<EnumTextPair>> allSortedByType;

    /// <summary>
    /// Enthaelt die Pseudo-Sprachkeys aller Enums, die verwendet werden
    /// </summary>
    private static IMapJN<String, IListJN<EnumTextPair>> getAllSortedByType()
    {
      // Loaded on first use. If the file is missing, every call throws, because the field stays
      // null until the file has been read.
      if (allSortedByType == null)
      {
        String file = ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath() + "enums.xml";
        if (!FileUtilJN.existsFile(file))
        {
          throw new Exception(file + " does not exist!");
        }
        ListJN<EnumTextPair> allEnumTest = (ListJN<EnumTextPair>)XMLSerializerJN.deserialize(typeof(ListJN<EnumTextPair>), file);
        allSortedByType = new MapJN<String, IListJN<EnumTextPair>>();
        foreach (var item in allEnumTest)
        {//einsortieren
          // Entries without a type are dropped, so no lookup can ever find them.
          if (item.getType() != null)
          {
            IListJN<EnumTextPair> list = allSortedByType.get(item.getType());

            if (list == null)
            {
              list = new ListJN<EnumTextPair>();
              allSortedByType.put(item.getType(), list);
            }

            list.add(item); //Element in richtige Liste hinzufuegen
          }
        }
      }

      return allSortedByType;
    }


    /// <returns>
    /// null, wenn kein Mapping vorhanden ist. Dann sollte der Enum-Wert verwendet werden.
    /// </returns>
    public static EnumTextPair getEnumTextPair(this System.Enum e)
    {
      // Checked first, so a known miss skips the configuration reads below.
      if (NOT_RESOLVABLE.contains(e))
      {//nicht vorhanden
        return null;
      }
      if (!RESOLVED.containsKey(e))
      {//bisher nicht aufgeloest
        String enumValue = EnumUtilsJN.getEnumValueName(e); //wert
        String enumType = EnumUtilsJN.getEnumTypeName(e); //typ

        EnumTextPair etpSuch = new EnumTextPair(enumType, enumValue, null); //id zum Suchen

        IListJN<EnumTextPair> otherEnums = ConfigManager.getInstance().getApplicationDefinition().getEnumsOther();
        IListJN<EnumTextPair> enumsNotAllowed = ConfigManager.getInstance().getApplicationDefinition().getEnumsNotAllowed();
        IListJN<EnumTextPair> listGefunden = getAllSortedByType().get(enumType); //passende Liste holen
        // Branch order decides the outcome. A value in the not-allowed list is rejected even if
        // enums.xml lists it. A type absent from enums.xml can get text only from the other list.
        // A type present there but missing this value gets no text, even when the other list has
        // one.
        if (enumsNotAllowed.contains(etpSuch))
        {//direkt nicht zugelassen
          NOT_RESOLVABLE.add(e);
          return null;
        }
        else if (listGefunden == null)
        {//noch nie etwas mit diesem Typ aufgetaucht
          if (otherEnums.contains(etpSuch))
          {//Enumtyp in OtherEnums enthalten
            EnumTextPair etpOther = otherEnums.get(otherEnums.indexOf(etpSuch));
            RESOLVED.put(e, etpOther);
          }
          else
          {//nicht gefunden
            NOT_RESOLVABLE.add(e);
            return null;
          }
        }
        else if (listGefunden.contains(etpSuch))
        {//Wert in Liste vorhanden
          EnumTextPair etpGefunden = listGefunden.get(listGefunden.indexOf(etpSuch));
          if (otherEnums.contains(etpSuch))
          {//es wurde ein anderer Text fuer den Enum definiert
            EnumTextPair etpOther = otherEnums.get(otherEnums.indexOf(etpSuch));//einheitliche Uebersetzungen
            if (etpOther != null)
            {
              // This changes the shared entry inside the loaded enums.xml grouping, so the
              // replaced text stays there for later lookups as well.
              etpGefunden.setText(etpOther.getText());
            }
          }
          RESOLVED.put(e, etpGefunden);
        }
        else
        {//nicht in Config enthalten, also wird das Enum nicht uebersetzt
          NOT_RESOLVABLE.add(e);
          return null;
        }
      }
      return RESOLVED.get(e);
    }

    /// <summary>
    /// Cached per type, with values in the order EnumUtilsJN.getEnumValues gives and values without
    /// text left out. Each call returns a new list, so callers can change it without touching the
    /// cache, though the pair objects are shared.
    /// </summary>
    public static IListJN<KeyValuePairJN<Enum, String>> getAvailableEnumsWithText(Type enumType)
    {
      if (!AVAILABLE_ENUMS_WITH_TEXT.containsKey(enumType))
      {
        IListJN<Enum> enums = EnumUtilsJN.getEnumValues(enumType);
        IListJN<KeyValuePairJN<Enum, String>> pairs = new ListJN<KeyValuePairJN<Enum, String>>(enums.size());

        foreach (Enum item in enums)
        {
          EnumTextPair etp = getEnumTextPair(item);
          if (etp != null)
          {
            KeyValuePairJN<Enum, String> kv = new KeyValuePairJN<Enum, String>(item, etp.getText());
            pairs.add(kv);
          }
        }

        AVAILABLE_ENUMS_WITH_TEXT.put(enumType, pairs);
      }

      return new ListJN<KeyValuePairJN<Enum, String>>(AVAILABLE_ENUMS_WITH_TEXT.get(enumType));
    }

    /// <summary>
    /// Liefert die Texte der benoetigten Enums in der uebergebenen Reihenfolge
    /// </summary>
    /// <param name="neededEnums">zu benötigendeEnums</param>
    public static IListJN<KeyValuePairJN<System.Enum, String>> getDisplayItems<T>(T[] neededEnums)
    {
      // Example: neededEnums {B, A, B} where both have text gives [B, A, B]; if A had no text the
      // result would be [B, B], shorter than the input.
      IListJN<KeyValuePairJN<System.Enum, String>> allEnums = EnumTextPairProvider.getAvailableEnumsWithText(typeof(T));
      IListJN<KeyValuePairJN<System.Enum, String>> displayEnums = new ListJN<KeyValuePairJN<System.Enum, String>>();

      foreach (T enumValue in neededEnums)
      {
        foreach (KeyValuePairJN<System.Enum, String> kv in allEnums)
        {
          if (kv.Key.Equals(enumValue))
          {
            displayEnums.add(kv);
            break;
          }
        }
      }

      return displayEnums;
    }
  }
}
