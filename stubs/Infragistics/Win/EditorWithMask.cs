// Stand-in for the Infragistics WinForms controls: the editor a grid column uses to check its input.
using System;
using System.ComponentModel;

namespace Infragistics.Win
{
    public class BeforeExitEditModeEventArgs : CancelEventArgs
    {
        public BeforeExitEditModeEventArgs(bool forceExit, bool cancellingEditOperation)
        {
            ForceExit = forceExit;
            CancellingEditOperation = cancellingEditOperation;
        }

        public bool ForceExit { get; private set; }
        public bool CancellingEditOperation { get; private set; }
    }

    public delegate void BeforeExitEditModeEventHandler(object sender, BeforeExitEditModeEventArgs e);

    public abstract class EmbeddableEditorBase
    {
        public event BeforeExitEditModeEventHandler BeforeExitEditMode;
        public event EventHandler ValueChanged;

        internal bool HasBeforeExitEditMode { get { return BeforeExitEditMode != null; } }

        /// <summary>The value being edited; handlers may replace it.</summary>
        public object Value { get; set; }
        public bool IsInEditMode { get; internal set; }

        internal bool OnBeforeExitEditMode(BeforeExitEditModeEventArgs e)
        {
            if (BeforeExitEditMode != null) BeforeExitEditMode(this, e);
            return !e.Cancel;
        }

        internal void OnValueChanged()
        {
            if (ValueChanged != null) ValueChanged(this, EventArgs.Empty);
        }
    }

    public class EditorWithText : EmbeddableEditorBase
    {
    }

    /// <summary>Editor of masked input: IsValid tells whether the text being edited reads as a value of the column.</summary>
    public class EditorWithMask : EditorWithText
    {
        public bool IsValid { get; internal set; }
    }
}
