/*
 * Holds one entry of a display list: a position index, a name and a text, and selected, visible
 * and enabled flags. Each of these is reachable both through get/set methods and through
 * properties over the same fields. A new instance is enabled, visible and unselected, with index 0
 * and empty strings, and CompareTo lets entries be sorted by index.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Data.Interfaces;
using EvraRia.Util;
using System;

/**
 * Containerobjekt für ein Element einer Darstellungsliste
 */
namespace Common_Core.Model.SzenarioDaten {
	public class AuswertungDataObjekt : IComparableJN<AuswertungDataObjekt> {
		private int index;
		private bool selected;
		/// <summary>
		/// Defaults of true mean an entry made with the parameterless constructor is shown and
		/// usable.
		/// </summary>
		private bool enabled = true;
		private string name = string.Empty;
		private string text = string.Empty;
		private bool visible = true;
		
		public AuswertungDataObjekt() {
		}

		public AuswertungDataObjekt(int index, string name, string text, bool selected, bool visible, bool enabled) {
		    this.setIndex(index);
			this.setName(name);
			this.setText(text);
			this.setSelected(selected);
			this.setVisible(visible);
			this.setEnabled(enabled);
		}

		public void setIndex(int value) {
			this.index = value;
		}

		public int getIndex() {	
			return index;
		}

		public void setName(string value) {
			this.name = value;
		}

		public string getName() {
			return name;
		}

		public void setText(string value) {
			this.text = value;
		}

		public string getText() {
			return text;
		}

		public void setSelected(bool value) {
			this.selected = value;
		}

		public bool isSelected() {
			return this.selected;
		}

		public void setVisible(bool value) {
			this.visible = value;
		}

		public bool isVisible() {
			return this.visible;
		}

		public void setEnabled(bool value) {
			this.enabled = value;
		}

		public bool isEnabled() {
			return this.enabled;
		}

		/// <summary>
		/// The other object's index is passed first and this one's second, the reverse of the usual
		/// order. With the usual sign convention, a higher index therefore sorts earlier, so
		/// indices 1 and 3 end up ordered 3, 1. A null argument throws NullReferenceException.
		/// </summary>
		public int CompareTo(AuswertungDataObjekt obj) {
		    return IntegerUtilJN.compare(obj.getIndex(), this.getIndex());
		}

        public bool Enabled {
            get {
                return this.enabled;
            }
            set { 
                this.enabled = value;
            }
        }

        public int Index {
            get {
                return this.index;
            }
            set {
                this.index = value;
            }
        }

        public string Name { 
            get {
                return this.name;
            }
            set {
                this.name = value;
            }
        }

        public bool Selected {
            get {
                return this.selected;
            }
            set {
                this.selected = value;
            }
        }

        public string Text {
            get {
                return this.text;
            }
            set {
                this.text = value;
            }
        }

        public bool Visible {
            get {
                return this.visible;
            }
            set {
                this.visible = value;
            }
        }
    }
}
