/*
 * Describes one entry of a navigation tree. It extends ClassReference, so it also carries a class
 * and assembly name, and adds an index, next and previous indexes, button texts, a view name,
 * state flags and optional child entries. Two entries count as equal when their view strings are
 * equal, and the hash code follows the view. Lists and hash tables therefore match entries by view
 * alone; index, texts, flags and the inherited names play no part.
 */
using System;
using System.Xml.Serialization;
using Common_Base.Application;
using EvraRia.Collection;

namespace Common_Base.Config.Entities.Types
{
    [Serializable]
    public class NavigationEntry : ClassReference
    {
        private int index;
        private bool validate;
        private bool enabled;
        private bool selected;
        /// <summary>
        /// Stays null until setChildren or the Children property assigns a list; no constructor
        /// creates one.
        /// </summary>
        private ListJN<NavigationEntry> children;
        private String displayText = String.Empty;
        /// <summary>
        /// Button captions default to Weiter and Zurück when none are set.
        /// </summary>
        private String textNextButton = "Weiter";
        private String textPreviousButton = "Zurück";
        private String view = String.Empty;
        /// <summary>
        /// Both neighbour indexes start at -1, while index starts at 0 unless the int constructor
        /// sets it.
        /// </summary>
        private int indexNext = -1;
        private int indexPrevious = -1;
        /// <summary>
        /// Visible starts true, whereas validate, enabled and selected start false.
        /// </summary>
        private bool visible = true;

        public NavigationEntry()
            : base()
        {
            
        }

        public NavigationEntry(int index)
            : this()
        {
            this.index = index;
        }

        public void setDisplayText(String value)
        {
            displayText = value;
        }

        public String getDisplayText()
        {
            return displayText;
        }

        public void setIndex(int value)
        {
            index = value;
        }

        public int getIndex()
        {
            return index;
        }

        public void setIndexNext(int value)
        {
            indexNext = value;
        }

        public int getIndexNext()
        {
            return indexNext;
        }

        public void setIndexPrevious(int value)
        {
            indexPrevious = value;
        }

        public int getIndexPrevious()
        {
            return indexPrevious;
        }

        public void setTextNextButton(String value)
        {
            textNextButton = value;
        }

        public String getTextNextButton()
        {
            return textNextButton;
        }

        public void setTextPreviousButton(String value)
        {
            textPreviousButton = value;
        }

        public String getTextPreviousButton()
        {
            return textPreviousButton;
        }

        public bool isVisible()
        {
            return visible;
        }

        public void setVisible(bool value)
        {
            visible = value;
        }

        public void setValidate(bool value)
        {
            validate = value;
        }

        public bool isValidate()
        {
            return validate;
        }

        public void setView(String value)
        {
            view = value;
        }

        public String getView()
        {
            return view;
        }

        public bool isEnabled()
        {
            return enabled;
        }

        public void setEnabled(bool value)
        {
            enabled = value;
        }

        public bool isSelected()
        {
            return selected;
        }

        public void setSelected(bool value)
        {
            selected = value;
        }

        public void setChildren(ListJN<NavigationEntry> value)
        {
            children = value;
        }

        public ListJN<NavigationEntry> getChildren()
        {
            return children;
        }

        /// <summary>
        /// Uses the view string's hash when a view is set. The view starts as an empty string, so
        /// default entries share one hash. Only a null view falls back to the inherited object
        /// hash, which keeps the hash consistent with Equals.
        /// </summary>
        public override int GetHashCode()
        {
            if (getView() != null)
            {
                return getView().GetHashCode();
            }
            return base.GetHashCode();
        }

        /// <summary>
        /// The same instance is always equal to itself, even with a null view; otherwise both views
        /// must be non-null and equal as strings. For example, two entries with indexes 1 and 2 but
        /// view Start are equal, and so are two fresh entries with empty views.
        /// </summary>
        public override bool Equals(Object obj)
        {
            if (obj != null)
            {
                if (obj == this)
                {
                    return true;
                }
                if (obj is NavigationEntry)
                {
                    NavigationEntry navigtion = (NavigationEntry)obj;
                    if (getView() == null || navigtion.getView() == null)
                    {
                        return false;
                    }
                    return getView().Equals(navigtion.getView());
                }
            }
            return false;
        }

        /// <summary>
        /// View, Enabled and Selected have only method accessors and no property, so a
        /// property-based serializer such as XmlSerializer leaves them out, while the inherited
        /// ClassName and AssemblyName are included.
        /// </summary>
        public String DisplayText
        {
            get { return displayText; }
            set { displayText = value; }
        }

        public Int32 Index
        {
            get { return index; }
            set { index = value; }
        }

        public Int32 IndexNext
        {
            get { return indexNext; }
            set { indexNext = value; }
        }

        public Int32 IndexPrevious
        {
            get { return indexPrevious; }
            set { indexPrevious = value; }
        }

        public String TextNextButton
        {
            get { return textNextButton; }
            set { textNextButton = value; }
        }

        public String TextPreviousButton
        {
            get { return textPreviousButton; }
            set { textPreviousButton = value; }
        }

        public Boolean Visible
        {
            get { return visible; }
            set { visible = value; }
        }

        public Boolean Validate
        {
            get { return validate; }
            set { validate = value; }
        }

        public ListJN<NavigationEntry> Children
        {
            get { return children; }
            set { children = value; }
        }
    }
}
