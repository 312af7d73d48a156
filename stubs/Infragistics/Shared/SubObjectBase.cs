// Stand-in for the Infragistics WinForms controls: base of settings objects that report their property changes (Infragistics.Shared).
using System;
using System.ComponentModel;

namespace Infragistics.Shared
{
    public class SubObjectPropChangeEventArgs : EventArgs
    {
        public SubObjectPropChangeEventArgs(SubObjectBase source, object propId) { Source = source; PropId = propId; }
        public SubObjectBase Source { get; private set; }
        public object PropId { get; private set; }
    }

    public delegate void SubObjectPropChangeEventHandler(SubObjectPropChangeEventArgs e);

    /// <summary>A settings object with a Tag that tells its listeners which property changed.</summary>
    public abstract class SubObjectBase
    {
        private object tag;

        public event SubObjectPropChangeEventHandler SubObjectPropChanged;

        public object Tag
        {
            get { return tag; }
            set { tag = value; }
        }

        protected bool ShouldSerializeTag() { return tag != null; }
        protected void ResetTag() { tag = null; }

        protected virtual void NotifyPropChange(object propId)
        {
            if (SubObjectPropChanged != null) SubObjectPropChanged(new SubObjectPropChangeEventArgs(this, propId));
        }
    }

    /// <summary>Description of a property, named by its resource key.</summary>
    [AttributeUsage(AttributeTargets.All)]
    public class LocalizedDescriptionAttribute : DescriptionAttribute
    {
        public LocalizedDescriptionAttribute(string resourceKey) : base(resourceKey) { ResourceKey = resourceKey; }
        public string ResourceKey { get; private set; }
    }

    /// <summary>Category of a property, named by its resource key.</summary>
    [AttributeUsage(AttributeTargets.All)]
    public class LocalizedCategoryAttribute : CategoryAttribute
    {
        public LocalizedCategoryAttribute(string resourceKey) : base(resourceKey) { ResourceKey = resourceKey; }
        public string ResourceKey { get; private set; }
    }
}
