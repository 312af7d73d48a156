using System;
using System.Collections.Generic;

namespace Common_UI.Components.Grids
{
	/**
	 * description of a grid-column.
	 *
	 */
	public
	class GridColumnDescription
	{
		/**
		 * text alignment of a column.
		 */
		public enum TextAlignment
		{
			/// <summary>
			/// AUTO, LEFT, RIGHT and CENTER are passed through unchanged; how they map onto a grid
			/// is decided by the code that reads the description.
			/// </summary>
			AUTO,
			LEFT,
			RIGHT,
			CENTER,

			// Further names for the values above, as the module screens use them.
			Left = LEFT,
			Right = RIGHT,
			Center = CENTER
		}

		/**
		 * column name.
		 */
		private readonly string caption;


		/**
		 * value type.
		 */
		private readonly Type valueType;


		/**
		 * width.
		 */
		private readonly int  width;


		/**
		 * format.
		 */
		private readonly string format;


		/**
		 * visible flag.
		 */


		private readonly bool visible;

		/**
		 * alloweditng flag.
		 */
		private readonly bool allowEditing;

		/// <summary>
		/// Fields the chosen constructor does not set keep their C# defaults: null, false, or the
		/// first enum value AUTO.
		/// </summary>
		private readonly string color;
		private readonly Dictionary<object, string> comboboxItems;
		private readonly string columnname;
		private readonly bool nullable;
		/// <summary>
		/// A description built without an alignment argument leaves this at AUTO, but the overloads
		/// that take alignment default it to LEFT.
		/// </summary>
		private readonly TextAlignment textAlignFixed;

		/**
		 *  textalign flag.
		*/
	
		private readonly TextAlignment textAlignment = TextAlignment.RIGHT;

		/// <summary>
		/// The value -1 means no font style was given; only the overload with fontstyle1 changes
		/// it.
		/// </summary>
		private readonly int fontstyle = -1;

		/**
		 * constructor.
		 * 
		 * @param caption column name
		 * @param valueType value type
		 * @param  width width
		 * @param format format
		 * @param visible visible flag
		 * @param columnname1 column name
		 * @param nullable1 nullable flag
		 */
		public
			GridColumnDescription(string caption1, Type valueType1, int width1,
				string format1, bool visible1, string columnname1 = null, bool nullable1 = false)
		{

			// This is the base constructor; every other overload chains into it, directly or
			// through another overload, before setting its own extra fields.
			caption = caption1;
			valueType = valueType1;
			width = width1;
			format = format1;
			visible = visible1;
			// columnname is a separate value from caption and stays null unless it is passed
			// explicitly.
			columnname = columnname1;
			nullable = nullable1;
		}

		/**
		 * constructor for a visible column without format.
		 */
		public GridColumnDescription(string caption1, Type valueType1, int width1)
			: this(caption1, valueType1, width1, string.Empty, true)
		{
		}

		/**
		 * constructor for a visible column.
		 */
		public GridColumnDescription(string caption1, Type valueType1, int width1, string format1)
			: this(caption1, valueType1, width1, format1, true)
		{
		}

		/**
		 * constructor.
		 * 
		 * @param caption column name
		 * @param valueType value type
		 * @param width width
		 * @param format format
		 * @param visible visible flag
		 *  @param allowEditing editing flag
		 
		 */

		public GridColumnDescription(string caption1, Type valueType1, int width1,
			string format1, bool visible1, bool allowEditing1, string columnname1 = null, bool nullable1 = false)
			: this(caption1, valueType1, width1, format1, visible1, columnname1, nullable1)
		{
			// allowEditing is false for every instance built through an overload without
			// allowEditing1.
			allowEditing = allowEditing1;
		}

		/**
		 * constructor.
		 * 
		 * @param caption column name
		 * @param valueType value type
		 * @param width width
		   @param format format
		   * @param visible visible flag
		 * @param textAlignment1 align Text
		 
		 */

		public GridColumnDescription(string caption1, Type valueType1, int width1,
			string format1, bool visible1, TextAlignment textAlignment1, string columnname1 = null,
			bool nullable1 = false, TextAlignment textAlignFixed1 = TextAlignment.LEFT)
			: this(caption1, valueType1, width1, format1, visible1, columnname1, nullable1)
		{
			// Set after the chained call, so this overrides the RIGHT initializer on the field.
			textAlignment = textAlignment1;
			textAlignFixed = textAlignFixed1;
		}

		/**
		 * constructor.
		 * 
		 * @param caption column name
		 * @param valueType value type
		 * @param width width
		 * @param format format
		 * @param visible visible flag
		 * @param allowEditing  editing flag
		 * @param textAlignment1 align Text
		 */
		public GridColumnDescription(string caption1, Type valueType1, int width1,
			string format1, bool visible1, bool allowEditing1,
			TextAlignment textAlignment1, string columnname1 = null, bool nullable1 = false,
			TextAlignment textAlignFixed1 = TextAlignment.LEFT)
			: this(caption1, valueType1, width1, format1, visible1, allowEditing1, columnname1, nullable1)
		{
			// Same rule as the overload without allowEditing; only the chain underneath differs.
			textAlignment = textAlignment1;
			textAlignFixed = textAlignFixed1;
		}
		/**
		 * constructor.
		 * 
		 * @param caption column name
		 * @param valueType value type
		 * @param width width
		 * @param format format
		 * @param visible visible flag
		 * @param textAlignment1 align Text
		 * @param color1 Font color
		 */
		public GridColumnDescription(string caption1, Type valueType1, int width1,
			string format1, bool visible1, TextAlignment textAlignment1, string color1,
			string columnname1 = null, bool nullable1 = false, TextAlignment textAlignFixed1 = TextAlignment.LEFT)
			: this(caption1, valueType1, width1, format1, visible1, textAlignment1, columnname1, nullable1, textAlignFixed1)
		{
			// color is stored as a string as given; this class does not check or parse it.
			color = color1;
		}
		/**
		 * constructor.
		 * 
		 * @param caption column name
		 * @param valueType value type
		 * @param width width
		 * @param format format
		 * @param visible visible flag
		 * @param textAlignment1 align Text
		 * @param color1 Font color
		 * @param fontstyle1 Font style
		 */
		public GridColumnDescription(string caption1, Type valueType1, int width1,
			string format1, bool visible1, TextAlignment textAlignment1, string color1, int fontstyle1,
			string columnname1 = null, bool nullable1 = false, TextAlignment textAlignFixed1 = TextAlignment.LEFT)
			: this(caption1, valueType1, width1, format1, visible1, textAlignment1, color1, columnname1, nullable1, textAlignFixed1)
		{
			// Chains through the colour overload, so alignment, colour and the fixed alignment are
			// all set before fontstyle.
			fontstyle = fontstyle1;
		}
		/**
		 * constructor.
		 * 
		 * @param caption column name
		 * @param valueType value type
		 * @param width width
		 * @param format format
		 * @param visible visible flag
		 * @param allowEditing editing flag
		 * @param comboboxItems1 comboboxItems
		 * @param textAlignment1 align Text
		 */
		public GridColumnDescription(string caption1, Type valueType1, int width1,
			string format1, bool visible1, bool allowEditing1,
			Dictionary<object, string> comboboxItems1, string columnname1 = null, bool nullable1 = false,
			TextAlignment textAlignment1 = TextAlignment.RIGHT)
			: this(caption1, valueType1, width1, format1, visible1, allowEditing1, columnname1, nullable1)
		{
			// Here the alignment defaults to RIGHT rather than LEFT, and textAlignFixed is left at
			// AUTO.
			textAlignment = textAlignment1;
			// The dictionary is kept by reference, so later changes by the caller show through
			// getComboboxItems.
			comboboxItems = comboboxItems1;
		}

		/**
		 * caption.
		 * 
		 * @return caption
		 */
		public
			string getCaption()
		{
			// May be null if the caller passed null; no getter substitutes a default value.
			return caption;
		}

		/**
		 * value type.
		 * 
		 * @return value type
		 */
		public
			Type getValueType()
		{
			return valueType;
		}

		/**
		 * width.
		 * 
		 * @return width
		 */
		public
			int  getWidth()
		{
			return width;
		}

		/**
		 * format.
		 * 
		 * @return format
		 */
		public
			string getFormat()
		{
			return format;
		}

		/**
		 * is visible.
		 * 
		 * @return visibile flag
		 */
		public
			bool isVisible()
		{
			return visible;
		}

		/**
		 * is editingallowed.
		 * 
		 * @return editing-allowed flag
		 */
		public
			bool isAllowEditing()
		{
			return allowEditing;
		}

		/**
		 * textAlignment.
		 *
		 * @return textAlignment
		 */
		public
			TextAlignment getTextAlign()
		{
			// Returns RIGHT for any instance built through an overload that does not take an
			// alignment.
			return textAlignment;
		}

		/**
		 * fontcolor.
		 * 
		 * @return fontcolor
		 */
		public
			string getColor()
		{
			return this.color;
		}

		/**
		 * fontstyle.
		 * @return fontstyle
		 */
		public int getFontstyle()
		{
			// -1 when no font style was given.
			return fontstyle;
		}
		/**
		 * comboboxItems.
		 * @return comboboxItems
		 */
		public Dictionary<object, string> getComboboxItems()
		{
			// null for every instance not built through the combo box overload.
			return this.comboboxItems;
		}

		/**
		 * column name.
		 * @return column name
		 */
		public string getColumnName()
		{
			return columnname;
		}

		/**
		 * is nullable.
		 * @return nullable flag
		 */
		public bool isNullable()
		{
			return nullable;
		}

		/**
		 * fixed text alignment.
		 * @return fixed text alignment
		 */
		public TextAlignment getTextAlignFixed()
		{
			// AUTO unless an overload with textAlignFixed1 was used.
			return textAlignFixed;
		}
	}
}
