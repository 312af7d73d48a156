namespace Infragistics.Win.UltraWinGanttView
{
    #region Using directives

    using System.ComponentModel;
    using Infragistics.Shared;
    using Infragistics.Win.UltraWinSchedule;
    using System.Drawing.Design;

    #endregion //Using directives

    /// <summary>
    /// Contains the tooltip settings used for task dependencies.
    /// </summary>
    [TypeConverter( typeof(ExpandableObjectConverter) )]
    public class ToolTipSettingsTaskDependency : SubObjectBase
    {
        #region Private Members

        /// <summary>
        /// This uses the same lazily created appearance pattern as ToolTipSettings. A null field
        /// means no appearance has been accessed or assigned yet.
        /// </summary>
        private AppearanceBase appearance;
        /// <summary>
        /// All three flags start as DefaultableBoolean.Default, and each resolves to true. A
        /// dependency tooltip therefore shows type, predecessor and dependent unless one is
        /// explicitly set to False.
        /// </summary>
        private DefaultableBoolean displayTaskDependencyType;
        private DefaultableBoolean displayPredecessor;
        private DefaultableBoolean displayDependent;
        /// <summary>
        /// Tooltips appear by default. Only false is serialized, and ResetDisplayToolTip restores
        /// true.
        /// </summary>
        private bool displayToolTip = true;

        #endregion //Private Members

        #region Constructor

        /// <summary>
        /// The constructor is internal, so only the control within this assembly creates these
        /// settings.
        /// </summary>
        internal ToolTipSettingsTaskDependency()
        {
        }

        #endregion //Constructor

        #region Appearance

        /// <summary>
        /// Returns or sets an <b>Appearance</b> object that contains the formatting properties for the object.
        /// </summary>
        /// <value>
        /// An Appearance object containing the formatting attributes to be used to draw the and color the tooltip.
        /// </value>
        public AppearanceBase Appearance
        {
            get
            {
                // The appearance is created on first access, so the getter never returns null.
                // HasAppearance and ShouldSerializeAppearance read the field instead to avoid
                // creating one.
                if ( this.appearance == null )
                    this.appearance = new Appearance();

                return this.appearance;
            }
            set
            {
                // This is a reference comparison. Reassigning the same instance raises no
                // notification even if its values changed.
                if ( value != this.appearance )
                {
                    this.appearance = value;
                    this.NotifyPropChange( GanttViewPropertyIds.Appearance );
                }
            }
        }

        internal bool HasAppearance
        {
            get
            {
                // Reading the field avoids allocating an appearance just to answer whether one has
                // values.
                return this.appearance != null &&
                    this.appearance.ShouldSerialize();
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the Appearance property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the Appearance property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeAppearance()
        {
            return this.appearance != null &&
                   this.appearance.ShouldSerialize();
        }

        /// <summary>
        /// Restores the Appearance property to its default state.
        /// </summary>
        public void ResetAppearance()
        {
            // This resets the existing instance in place and does not create one when none exists.
            if ( this.appearance != null )
                this.appearance.Reset();
        }

        #endregion //Appearance

        #region DisplayTaskDependencyType

        /// <summary>
        /// Returns or sets whether to display the <see cref="TaskDependencyType"/> for the task dependency.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the <see cref="TaskDependencyType"/> associated with the task dependency.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_RelatedToolTipSettings_P_DisplayTaskDependencyType" )]
        [LocalizedCategory( "LC_Behavior" )]
        public DefaultableBoolean DisplayTaskDependencyType
        {
            get { return this.displayTaskDependencyType; }

            set
            {
                if ( value != this.displayTaskDependencyType )
                {
                    this.displayTaskDependencyType = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayTaskDependencyType );
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayTaskDependencyType property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayTaskDependencyType property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayTaskDependencyType()
        {
            return this.displayTaskDependencyType != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayTaskDependencyType property to its default state (Default).
        /// </summary>
        public void ResetDisplayTaskDependencyType()
        {
            // Setting the field directly raises no NotifyPropChange, unlike the property setter.
            this.displayTaskDependencyType = DefaultableBoolean.Default;
        }

        #region DisplayTaskDependencyTypeResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the <see cref="TaskDependency.TaskDependencyType"/> for a <see cref="TaskDependency"/>.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayTaskDependencyTypeResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayTaskDependencyType;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        // Default resolves to a fixed true here. No virtual default exists, so
                        // derived types cannot change it.
                        return true;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayTaskDependencyTypeResolved

        #endregion //DisplayTaskDependencyType

        #region DisplayPredecessor

        /// <summary>
        /// Returns or sets whether to display the predecessor <see cref="Task.Name"/> for the task dependency.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the predecessor <see cref="Task.Name"/> associated with the task dependency.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_RelatedToolTipSettings_P_DisplayPredecessor" )]
        [LocalizedCategory( "LC_Behavior" )]
        public DefaultableBoolean DisplayPredecessor
        {
            get { return this.displayPredecessor; }

            set
            {
                if ( value != this.displayPredecessor )
                {
                    this.displayPredecessor = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayPredecessor );
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayPredecessor property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayPredecessor property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayPredecessor()
        {
            return this.displayPredecessor != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayPredecessor property to its default state (Default).
        /// </summary>
        public void ResetDisplayPredecessor()
        {
            this.displayPredecessor = DefaultableBoolean.Default;
        }

        #region DisplayPredecessorResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the <see cref="TaskDependency.Predecessor"/> for a <see cref="TaskDependency"/>.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayPredecessorResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayPredecessor;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        // Default resolves to a fixed true, so the predecessor name is shown
                        // unless explicitly set to False.
                        return true;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayPredecessorResolved

        #endregion //DisplayPredecessor

        #region DisplayDependent

        /// <summary>
        /// Returns or sets whether to display the dependent <see cref="Task.Name"/> for the task dependency.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the dependent <see cref="Task.Name"/> associated with the task dependency.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_RelatedToolTipSettings_P_DisplayDependent" )]
        [LocalizedCategory( "LC_Behavior" )]
        public DefaultableBoolean DisplayDependent
        {
            get { return this.displayDependent; }

            set
            {
                if ( value != this.displayDependent )
                {
                    this.displayDependent = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayDependent );
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayDependent property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayDependent property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayDependent()
        {
            return this.displayDependent != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayDependent property to its default state (Default).
        /// </summary>
        public void ResetDisplayDependent()
        {
            this.displayDependent = DefaultableBoolean.Default;
        }

        #region DisplayDependentResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the <see cref="TaskDependency.Dependent"/> for a <see cref="TaskDependency"/>.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayDependentResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayDependent;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        // Default resolves to a fixed true, so the dependent name is shown unless
                        // explicitly set to False.
                        return true;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayDependentResolved

        #endregion //DisplayDependent

        #region DisplayToolTip

        /// <summary>
        /// Returns or sets whether the tooltip should appear for the element.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether the tooltip should appear for the element.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_RelatedToolTipSettings_P_DisplayToolTip" )]
        [LocalizedCategory( "LC_Behavior" )]
        public bool DisplayToolTip
        {
            get
            {
                return this.displayToolTip;
            }
            set
            {
                if ( value != this.displayToolTip )
                {
                    this.displayToolTip = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayToolTip );
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayToolTip property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayToolTip property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayToolTip()
        {
            // The default is true, so only false needs to be persisted.
            return this.displayToolTip == false;
        }

        /// <summary>
        /// Restores the DisplayToolTip property to its default state (true).
        /// </summary>
        public void ResetDisplayToolTip()
        {
            this.displayToolTip = true;
        }

        #endregion //DisplayToolTip

        #region --Base Class Overrides--

        /// <summary>
        /// Returns a boolean value indicating if any properties of the tooltip object need to be serialized.
        /// </summary>
        /// <returns>Returns true if any property of the element has been set and needs to be serialized.</returns>
        public bool ShouldSerialize()
        {
            // Any non-default flag, an appearance with values, or a Tag from SubObjectBase causes
            // the object to be serialized. Checks stop at the first true.
            return
                this.ShouldSerializeAppearance()
                || this.ShouldSerializeDisplayDependent()
                || this.ShouldSerializeDisplayPredecessor()
                || this.ShouldSerializeDisplayTaskDependencyType()
                || this.ShouldSerializeDisplayToolTip()
                || this.ShouldSerializeTag()
                ;
        }

        /// <summary>
        /// Restores all property values back to their default states.
        /// </summary>
        public void Reset()
        {
            // The resets assign fields directly, so no property change notification is raised for
            // the full reset.
            this.ResetAppearance();
            this.ResetDisplayDependent();
            this.ResetDisplayPredecessor();
            this.ResetDisplayTaskDependencyType();
            this.ResetDisplayToolTip();
            this.ResetTag();
        }

        /// <summary>
        /// Returns a string that represents the current object.
        /// </summary>
        public override string ToString()
        {
            // An empty string keeps the property grid row for this expandable object blank instead
            // of showing the type name.
            return string.Empty;
        }

        #endregion //--Base Class Overrides--
    }
}
