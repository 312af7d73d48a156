// Stand-in for the Infragistics WinForms controls: validator that checks a control's value against a condition when it is validated or changed.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Windows.Forms;

namespace Infragistics.Win
{
    /// <summary>
    /// The conditions convert the checked value to ValueType in the current culture and the bounds
    /// or compare value in the invariant culture, and count null, DBNull or a failed conversion as
    /// not met. UltraValidator hooks Validating and TextChanged of a control the first time its
    /// settings are asked for. It reads the control's Value property, or else its Text. A failed
    /// check shows a message box when the action is MessageBox and nothing otherwise.
    /// </summary>
    public interface ICondition
    {
        bool Meets(object value, IConditionContextProvider contextProvider);
    }

    public interface IConditionContextProvider
    {
    }

    /// <summary>Met by values from Min to Max (both included), compared as the given type.</summary>
    public class RangeCondition : ICondition
    {
        public RangeCondition(object minimumValue, object maximumValue, Type valueType)
        {
            MinimumValue = minimumValue;
            MaximumValue = maximumValue;
            ValueType = valueType;
        }

        public object MinimumValue { get; set; }
        public object MaximumValue { get; set; }
        public Type ValueType { get; set; }

        public bool Meets(object value, IConditionContextProvider contextProvider)
        {
            if (value == null || value is DBNull) return false;
            try
            {
                IComparable v = (IComparable)Convert.ChangeType(value, ValueType, CultureInfo.CurrentCulture);
                if (MinimumValue != null && v.CompareTo(Convert.ChangeType(MinimumValue, ValueType, CultureInfo.InvariantCulture)) < 0) return false;
                if (MaximumValue != null && v.CompareTo(Convert.ChangeType(MaximumValue, ValueType, CultureInfo.InvariantCulture)) > 0) return false;
                return true;
            }
            catch (FormatException) { return false; }
            catch (InvalidCastException) { return false; }
            catch (OverflowException) { return false; }
        }
    }
}

namespace Infragistics.Win
{
    public enum ConditionOperator { Equals, NotEquals, LessThan, LessThanOrEqualTo, GreaterThan, GreaterThanOrEqualTo }
    public enum LogicalOperator { And, Or }

    /// <summary>Met by values that compare to the given value as the operator says.</summary>
    public class OperatorCondition : ICondition
    {
        public OperatorCondition(ConditionOperator op, object compareValue, bool caseSensitive, Type valueType)
        {
            Operator = op;
            CompareValue = compareValue;
            CaseSensitive = caseSensitive;
            ValueType = valueType;
        }

        public ConditionOperator Operator { get; set; }
        public object CompareValue { get; set; }
        public bool CaseSensitive { get; set; }
        public Type ValueType { get; set; }

        public bool Meets(object value, IConditionContextProvider contextProvider)
        {
            if (value == null || value is DBNull) return false;
            int c;
            try
            {
                IComparable v = (IComparable)Convert.ChangeType(value, ValueType, CultureInfo.CurrentCulture);
                c = v.CompareTo(Convert.ChangeType(CompareValue, ValueType, CultureInfo.InvariantCulture));
            }
            catch (FormatException) { return false; }
            catch (InvalidCastException) { return false; }
            catch (OverflowException) { return false; }
            switch (Operator)
            {
                case ConditionOperator.Equals: return c == 0;
                case ConditionOperator.NotEquals: return c != 0;
                case ConditionOperator.LessThan: return c < 0;
                case ConditionOperator.LessThanOrEqualTo: return c <= 0;
                case ConditionOperator.GreaterThan: return c > 0;
                default: return c >= 0;
            }
        }
    }

    /// <summary>Conditions joined by And or Or.</summary>
    public class ConditionGroup : ICondition
    {
        private readonly List<ICondition> conditions = new List<ICondition>();

        public LogicalOperator CombineOperator { get; set; }
        public void Add(ICondition condition) { conditions.Add(condition); }

        public bool Meets(object value, IConditionContextProvider contextProvider)
        {
            if (CombineOperator == LogicalOperator.Or) return conditions.Count == 0 || conditions.Exists(c => c.Meets(value, contextProvider));
            return conditions.TrueForAll(c => c.Meets(value, contextProvider));
        }
    }
}

namespace Infragistics.Win.Misc
{
    public class NotificationSettings
    {
        public NotificationAction Action { get; set; }
        public string Caption { get; set; }
        public string Text { get; set; }
    }

    public class ValidationSettings
    {
        public ValidationSettings()
        {
            NotificationSettings = new NotificationSettings { Action = NotificationAction.MessageBox };
        }

        public ICondition Condition { get; set; }
        public Type DataType { get; set; }
        public NotificationSettings NotificationSettings { get; private set; }
        public bool RetainFocusOnError { get; set; }
        public ValidationTrigger ValidationTrigger { get; set; }
    }

    /// <summary>Checks the value of each control it has settings for and tells the user when the condition is not met.</summary>
    public class UltraValidator : Component, ISupportInitialize
    {
        private readonly Dictionary<Control, ValidationSettings> settings = new Dictionary<Control, ValidationSettings>();

        public UltraValidator() { Enabled = true; ValidationTrigger = ValidationTrigger.OnValidating; }
        public UltraValidator(IContainer container) : this() { if (container != null) container.Add(this); }

        public bool Enabled { get; set; }

        /// <summary>When the controls are checked, unless their own settings say otherwise.</summary>
        public ValidationTrigger ValidationTrigger { get; set; }

        private ValidationTrigger Trigger(ValidationSettings s)
        {
            return s.ValidationTrigger != ValidationTrigger.None ? s.ValidationTrigger : ValidationTrigger;
        }
        public NotificationSettings NotificationSettings { get { return notificationSettings; } }
        private readonly NotificationSettings notificationSettings = new NotificationSettings();

        public ValidationSettings GetValidationSettings(Control control)
        {
            ValidationSettings s;
            if (!settings.TryGetValue(control, out s))
            {
                s = new ValidationSettings();
                settings[control] = s;
                control.Validating += OnValidating;
                control.TextChanged += OnValueChanged;
            }
            return s;
        }

        /// <summary>Whether all checked controls meet their conditions (a message for the first that does not).</summary>
        public bool Validate()
        {
            foreach (KeyValuePair<Control, ValidationSettings> pair in settings)
            {
                if (!Check(pair.Key, pair.Value)) return false;
            }
            return true;
        }

        private void OnValidating(object sender, CancelEventArgs e)
        {
            Control c = (Control)sender;
            ValidationSettings s = settings[c];
            if (!Enabled || Trigger(s) != ValidationTrigger.OnValidating) return;
            if (!Check(c, s) && s.RetainFocusOnError) e.Cancel = true;
        }

        private void OnValueChanged(object sender, EventArgs e)
        {
            Control c = (Control)sender;
            ValidationSettings s = settings[c];
            if (!Enabled || Trigger(s) != ValidationTrigger.OnValueChanged || !c.Focused) return;
            Check(c, s);
        }

        private static bool Check(Control c, ValidationSettings s)
        {
            if (s.Condition == null) return true;
            object value = ValueOf(c);
            if (s.Condition.Meets(value, null)) return true;
            if (s.NotificationSettings.Action == NotificationAction.MessageBox)
            {
                MessageBox.Show(c.FindForm(), s.NotificationSettings.Text ?? "Ungültiger Wert.", s.NotificationSettings.Caption ?? string.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            return false;
        }

        private static object ValueOf(Control c)
        {
            var p = c.GetType().GetProperty("Value", typeof(object)) ?? c.GetType().GetProperty("Value");
            return p != null ? p.GetValue(c, null) : c.Text;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
