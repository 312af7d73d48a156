// Stand-in for the Infragistics WinForms controls: value lists (items with a stored value and a shown text).
using System;
using System.Collections;
using System.Collections.Generic;

namespace Infragistics.Win
{
    /// <summary>
    /// Items live in an IList that may hold plain values as well as ValueListItem objects, and
    /// reading wraps a plain value in a new item each time. Lookup by value matches equal values,
    /// or values of different types with equal ToString texts, so int 5 matches the string "5".
    /// GetText gives the value's own text and index -1 when nothing matches.
    /// </summary>
    public class ValueListItem
    {
        public ValueListItem() { }
        public ValueListItem(object dataValue) { DataValue = dataValue; }
        public ValueListItem(object dataValue, string displayText) { DataValue = dataValue; DisplayText = displayText; }

        public object DataValue { get; set; }
        public string DisplayText { get; set; }
        public object Tag { get; set; }
        public override string ToString()
        {
            return DisplayText ?? (DataValue == null ? string.Empty : DataValue.ToString());
        }

        /// <summary>Whether this item stands for the given value (same value, or same text for values of other types).</summary>
        internal bool Matches(object value)
        {
            if (Equals(DataValue, value)) return true;
            if (DataValue == null || value == null || DataValue.GetType() == value.GetType()) return false;
            return string.Equals(DataValue.ToString(), value.ToString());
        }
    }

    /// <summary>The items of a value list or combo editor, kept in the list that shows them.</summary>
    public class ValueListItemsCollection : IEnumerable
    {
        private readonly IList store;

        public ValueListItemsCollection() : this(new ArrayList()) { }
        internal ValueListItemsCollection(IList store) { this.store = store; }

        public int Count { get { return store.Count; } }

        public ValueListItem this[int index] { get { return ToItem(store[index]); } }

        public ValueListItem Add(object dataValue, string displayText)
        {
            return Add(new ValueListItem(dataValue, displayText));
        }

        public ValueListItem Add(object dataValue)
        {
            ValueListItem item = dataValue as ValueListItem ?? new ValueListItem(dataValue);
            store.Add(item);
            return item;
        }

        public ValueListItem Add(ValueListItem item)
        {
            store.Add(item);
            return item;
        }

        public void AddRange(ValueListItem[] items)
        {
            foreach (ValueListItem item in items) store.Add(item);
        }

        public void AddRange(object[] items)
        {
            foreach (object item in items) Add(item);
        }

        public void Insert(int index, ValueListItem item) { store.Insert(index, item); }
        public void Remove(ValueListItem item) { store.Remove(item); }
        public void RemoveAt(int index) { store.RemoveAt(index); }
        public void Clear() { store.Clear(); }
        public bool Contains(ValueListItem item) { return store.Contains(item); }
        public int IndexOf(object item)
        {
            int i = store.IndexOf(item);
            if (i >= 0 || item is ValueListItem) return i;
            for (int j = 0; j < store.Count; j++) if (ToItem(store[j]).Matches(item)) return j;
            return -1;
        }

        /// <summary>The first item standing for the value, or null.</summary>
        internal ValueListItem Find(object value)
        {
            foreach (object o in store)
            {
                ValueListItem item = ToItem(o);
                if (item.Matches(value)) return item;
            }
            return null;
        }

        internal static ValueListItem ToItem(object o)
        {
            return o as ValueListItem ?? new ValueListItem(o);
        }

        public IEnumerator GetEnumerator()
        {
            foreach (object o in store) yield return ToItem(o);
        }
    }

    /// <summary>Something that turns stored values into shown texts.</summary>
    public interface IValueList
    {
        string GetText(object dataValue, ref int index);
    }

    public class ValueList : IValueList
    {
        private readonly ValueListItemsCollection items = new ValueListItemsCollection();

        public ValueList() { }
        public ValueList(int id) { }

        public string Key { get; set; }
        public ValueListItemsCollection ValueListItems { get { return items; } }
        public object Tag { get; set; }

        public string GetText(object dataValue, ref int index)
        {
            index = items.IndexOf(dataValue);
            return index < 0 ? (dataValue == null ? string.Empty : dataValue.ToString()) : items[index].ToString();
        }
    }

    public class ValueListsCollection : IEnumerable
    {
        private readonly List<ValueList> lists = new List<ValueList>();

        public ValueList Add(string key)
        {
            ValueList list = new ValueList { Key = key };
            lists.Add(list);
            return list;
        }

        public void Add(ValueList list) { lists.Add(list); }
        public void AddRange(ValueList[] list) { lists.AddRange(list); }
        public int Count { get { return lists.Count; } }
        public ValueList this[int index] { get { return lists[index]; } }
        public ValueList this[string key] { get { return lists.Find(l => l.Key == key); } }
        public bool Exists(string key) { return this[key] != null; }
        public void Clear() { lists.Clear(); }
        public IEnumerator GetEnumerator() { return lists.GetEnumerator(); }
    }
}
