using System.Globalization;
using Infragistics.Win.UltraWinSchedule;
using Infragistics.Shared;
using System.ComponentModel;
using System.Text;

namespace Infragistics.Win.UltraWinGanttView
{
    /// <summary>
    /// Describes the tooltip settings for elements.
    /// </summary>
    [TypeConverter(typeof( ExpandableObjectConverter))]
    public class ToolTipSettings : SubObjectBase
    {
        #region Private Members

        private AppearanceBase appearance;
        private DefaultableBoolean displayName;
        private DefaultableBoolean displayStartDateTime;
        private DefaultableBoolean displayDuration;
        private DefaultableBoolean displayEndDateTime;
        private DefaultableBoolean displayDeadline;
        private DefaultableBoolean displayPercentComplete;
        private DefaultableBoolean displayCompleteThrough;
        private DefaultableBoolean displayTitle;
        /// <summary>
        /// A null title means unset. An empty string is stored as set but still resolves to
        /// DefaultTitle.
        /// </summary>
        private string title;
        /// <summary>
        /// A null format means unset. Resolution falls back to a culture-based default that is
        /// cached below.
        /// </summary>
        private string dateTimeFormat;
        /// <summary>
        /// Tooltips are displayed unless explicitly turned off. This default must stay in step with
        /// ResetDisplayToolTip and ShouldSerializeDisplayToolTip.
        /// </summary>
        private bool displayToolTip = true;
        /// <summary>
        /// This caches DefaultDateTimeFormat and is filled on first access. It is never cleared by
        /// ResetDateTimeFormat.
        /// </summary>
        private string cachedDefaultDateTimeFormat;

        #endregion //Private Members

        #region Constructor

        /// <summary>
        /// The constructor is internal, so instances are only created by the owning control within
        /// this assembly and are exposed as sub-objects.
        /// </summary>
        internal ToolTipSettings()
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
                // The appearance is created lazily, so this getter never returns null. Code that
                // only needs to know whether an appearance has values should use HasAppearance,
                // which does not allocate one.
                if ( this.appearance == null )
                    this.appearance = new Appearance();

                return this.appearance;
            }
            set
            {
                // This is a reference comparison. Assigning the same Appearance instance raises no
                // notification even if its contents were changed.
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
                // This reads the field rather than the Appearance property, so checking does not
                // create an Appearance object as a side effect.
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
            // This also reads the field directly. Merely asking whether to serialize must not
            // allocate an empty appearance.
            return this.appearance != null &&
                   this.appearance.ShouldSerialize();
        }

        /// <summary>
        /// Restores the Appearance property to its default state.
        /// </summary>
        public void ResetAppearance()
        {
            // Resetting clears the values of the existing appearance but keeps the same instance.
            // If none was ever created there is nothing to reset, and none is created here.
            if ( this.appearance != null )
                this.appearance.Reset();
        }

        #endregion //Appearance

        #region DisplayName

        /// <summary>
        /// Returns or sets whether to display the <see cref="Task.Name"/> for the task.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the name associated with the task.
        /// </para>
        /// </remarks>
        [LocalizedDescription("LD_ToolTipSettings_P_DisplayName")]
        [LocalizedCategory("LC_Behavior")]
        public DefaultableBoolean DisplayName
        {
            get { return this.displayName; }

            set
            {
                if ( value != this.displayName )
                {
                    this.displayName = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayName );
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayName property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayName property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayName()
        {
            return this.displayName != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayName property to its default state (Default).
        /// </summary>
        public void ResetDisplayName()
        {
            // Setting the field directly raises no change notification, unlike assigning
            // DisplayName.
            this.displayName = DefaultableBoolean.Default;
        }

        /// <summary>
        /// Returns a boolean value indicating whether the task name should be displayed for a task.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayNameResolved
        {
            get
            {
                // DefaultableBoolean has three states. Only an explicit True or False overrides
                // the built-in behavior, and any other value resolves to false through the default
                // branch.
                DefaultableBoolean val = this.DisplayName;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        // For the name, Default always resolves to true. Unlike the other flags
                        // there is no virtual default, so subclasses cannot change it.
                        return true;

                    default:
                        return val == DefaultableBoolean.True;
                }
            }
        }
        #endregion //DisplayName

        #region DisplayStartDateTime

        /// <summary>
        /// Returns or sets whether to display the <see cref="Task.StartDateTime"/> for the task.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the start date/time associated with the task.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_ToolTipSettings_P_DisplayStartDateTime" )]
        [LocalizedCategory( "LC_Behavior" )]
        public DefaultableBoolean DisplayStartDateTime
        {
            get { return this.displayStartDateTime; }

            set
            {
                if ( value != this.displayStartDateTime )
                {
                    this.displayStartDateTime = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayStartDateTime );
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayStartDateTime property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayStartDateTime property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayStartDateTime()
        {
            return this.displayStartDateTime != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayStartDateTime property to its default state (Default).
        /// </summary>
        public void ResetDisplayStartDateTime()
        {
            this.displayStartDateTime = DefaultableBoolean.Default;
        }

        #region DefaultDisplayStartDateTime

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayStartDateTime"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public virtual bool DefaultDisplayStartDateTime
        {
            get
            {
                // The base tooltip shows start, duration, end and title by default, but not
                // deadline, percent complete or complete-through.
                return true;
            }
        }

        #endregion //DefaultDisplayStartDateTime

        #region DisplayStartDateTimeResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the <see cref="Task.StartDateTime"/> for a <see cref="Task"/>.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayStartDateTimeResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayStartDateTime;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        // Default is resolved through a virtual property, so each tooltip variant
                        // (milestone, deadline, progress) can choose its own default while still
                        // honoring an explicit True or False.
                        return this.DefaultDisplayStartDateTime;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayStartDateTimeResolved

        #endregion //DisplayStartDateTime

        #region DisplayDuration

        /// <summary>
        /// Returns or sets whether to display the <see cref="Task.Duration"/> for the task.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the duration associated with the task.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_ToolTipSettings_P_DisplayDuration" )]
        [LocalizedCategory( "LC_Behavior" )]
        public DefaultableBoolean DisplayDuration
        {
            get { return this.displayDuration; }

            set
            {
                if ( value != this.displayDuration )
                {
                    this.displayDuration = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayDuration );
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayDuration property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayDuration property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayDuration()
        {
            return this.displayDuration != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayDuration property to its default state (Default).
        /// </summary>
        public void ResetDisplayDuration()
        {
            this.displayDuration = DefaultableBoolean.Default;
        }

        #region DefaultDisplayDuration

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayDuration"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public virtual bool DefaultDisplayDuration
        {
            get
            {
                return true;
            }
        }

        #endregion //DefaultDisplayDuration

        #region DisplayDurationResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the <see cref="Task.Duration"/> for a <see cref="Task"/>.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayDurationResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayDuration;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        return this.DefaultDisplayDuration;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayDurationResolved

        #endregion //DisplayDuration

        #region DisplayEndDateTime

        /// <summary>
        /// Returns or sets whether to display the <see cref="Task.EndDateTime"/> for the task.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the end date/time associated with the task.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_ToolTipSettings_P_DisplayEndDateTime" )]
        [LocalizedCategory( "LC_Behavior" )]
        public DefaultableBoolean DisplayEndDateTime
        {
            get { return this.displayEndDateTime; }

            set
            {
                if ( value != this.displayEndDateTime )
                {
                    this.displayEndDateTime = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayEndDateTime );
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayEndDateTime property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayEndDateTime property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayEndDateTime()
        {
            return this.displayEndDateTime != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayEndDateTime property to its default state (Default).
        /// </summary>
        public void ResetDisplayEndDateTime()
        {
            this.displayEndDateTime = DefaultableBoolean.Default;
        }

        #region DefaultDisplayEndDateTime

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayEndDateTime"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public virtual bool DefaultDisplayEndDateTime
        {
            get
            {
                return true;
            }
        }

        #endregion //DefaultDisplayEndDateTime

        #region DisplayEndDateTimeResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the <see cref="Task.EndDateTime"/> for a <see cref="Task"/>.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayEndDateTimeResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayEndDateTime;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        return this.DefaultDisplayEndDateTime;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayEndDateTimeResolved

        #endregion //DisplayEndDateTime

        #region DisplayDeadline

        /// <summary>
        /// Returns or sets whether to display the <see cref="Task.Deadline"/> for the task.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the deadline associated with the task.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_ToolTipSettings_P_DisplayDeadline" )]
        [LocalizedCategory( "LC_Behavior" )]
        public DefaultableBoolean DisplayDeadline
        {
            get { return this.displayDeadline; }

            set
            {
                if ( value != this.displayDeadline )
                {
                    this.displayDeadline = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayDeadline );
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayDeadline property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayDeadline property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayDeadline()
        {
            return this.displayDeadline != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayDeadline property to its default state (Default).
        /// </summary>
        public void ResetDisplayDeadline()
        {
            this.displayDeadline = DefaultableBoolean.Default;
        }

        #region DefaultDisplayDeadline

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayDeadline"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public virtual bool DefaultDisplayDeadline
        {
            get
            {
                // The deadline is hidden by default in the base tooltip. ToolTipSettingsDeadline
                // overrides this to true.
                return false;
            }
        }

        #endregion //DefaultDisplayDeadline

        #region DisplayDeadlineResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the <see cref="Task.Deadline"/> for a <see cref="Task"/>.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayDeadlineResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayDeadline;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        return this.DefaultDisplayDeadline;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayDeadlineResolved

        #endregion //DisplayDeadline

        #region DisplayPercentComplete

        /// <summary>
        /// Returns or sets whether to display the <see cref="Task.PercentComplete"/> for the task.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the percent complete associated with the task.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_ToolTipSettings_P_DisplayPercentComplete" )]
        [LocalizedCategory( "LC_Behavior" )]
        public DefaultableBoolean DisplayPercentComplete
        {
            get { return this.displayPercentComplete; }

            set
            {
                if ( value != this.displayPercentComplete )
                {
                    this.displayPercentComplete = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayPercentComplete );
                }
            }
        }

        #region DefaultDisplayPercentComplete

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayPercentComplete"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public virtual bool DefaultDisplayPercentComplete
        {
            get
            {
                // Percent complete is off by default here. ToolTipSettingsPercentComplete turns it
                // on.
                return false;
            }
        }

        #endregion //DefaultDisplayPercentComplete

        #region DisplayPercentCompleteResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the <see cref="Task.PercentComplete"/> for a <see cref="Task"/>.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayPercentCompleteResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayPercentComplete;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        return this.DefaultDisplayPercentComplete;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayPercentCompleteResolved

        /// <summary>
        /// Returns a boolean value indicating if the DisplayPercentComplete property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayPercentComplete property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayPercentComplete()
        {
            return this.displayPercentComplete != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayPercentComplete property to its default state (Default).
        /// </summary>
        public void ResetDisplayPercentComplete()
        {
            this.displayPercentComplete = DefaultableBoolean.Default;
        }
        #endregion //DisplayPercentComplete

        #region DisplayCompleteThrough

        /// <summary>
        /// Returns or sets whether to display the <see cref="Task.GetCompleteThroughDateTime"/> for the task.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the complete through date/time associated with the task.
        /// </para>
        /// </remarks>
        [LocalizedDescription( "LD_ToolTipSettings_P_DisplayCompleteThrough" )]
        [LocalizedCategory( "LC_Behavior" )]
        public DefaultableBoolean DisplayCompleteThrough
        {
            get { return this.displayCompleteThrough; }

            set
            {
                if ( value != this.displayCompleteThrough )
                {
                    this.displayCompleteThrough = value;

                    this.NotifyPropChange( GanttViewPropertyIds.DisplayCompleteThrough );
                }
            }
        }

        #region DefaultDisplayCompleteThrough

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayCompleteThrough"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public virtual bool DefaultDisplayCompleteThrough
        {
            get
            {
                // Complete-through is off by default here. ToolTipSettingsPercentComplete turns it
                // on.
                return false;
            }
        }

        #endregion //DefaultDisplayCompleteThrough

        #region DisplayCompleteThroughResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the <see cref="Task.GetCompleteThroughDateTime"/> for a <see cref="Task"/>.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayCompleteThroughResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayCompleteThrough;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        return this.DefaultDisplayCompleteThrough;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayCompleteThroughResolved

        /// <summary>
        /// Returns a boolean value indicating if the DisplayCompleteThrough property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayCompleteThrough property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayCompleteThrough()
        {
            return this.displayCompleteThrough != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayCompleteThrough property to its default state (Default).
        /// </summary>
        public void ResetDisplayCompleteThrough()
        {
            this.displayCompleteThrough = DefaultableBoolean.Default;
        }
        #endregion //DisplayCompleteThrough

        #region DisplayTitle

        /// <summary>
        /// Returns or sets whether to display the title for the tooltip. This title will always appear at the top of the tooltip.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether to display the title. If the title property is set, it will be used instead of the default title.
        /// If the title property is not set, then the DefaultTitle is used if DisplayTitle is true, otherwise no title is shown.
        /// </para>
        /// </remarks>
        [LocalizedDescription("LD_ToolTipSettings_P_DisplayTitle")]
        [LocalizedCategory("LC_Behavior")]
        public DefaultableBoolean DisplayTitle
        {
            get { return this.displayTitle; }

            set
            {
                if (value != this.displayTitle)
                {
                    this.displayTitle = value;

                    this.NotifyPropChange(GanttViewPropertyIds.DisplayTitle);
                }
            }
        }

        #region DefaultDisplayTitle

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayTitle"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public virtual bool DefaultDisplayTitle
        {
            get
            {
                // The title is shown by default. With no Title set, TitleResolved supplies the
                // per-type DefaultTitle.
                return true;
            }
        }

        #endregion //DefaultDisplayTitle

        #region DisplayTitleResolved

        /// <summary>
        /// Returns a boolean value indicating whether the tooltip should display the Title of the tooltip.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public bool DisplayTitleResolved
        {
            get
            {
                DefaultableBoolean val = this.DisplayTitle;

                switch ( val )
                {
                    case DefaultableBoolean.Default:
                        return this.DefaultDisplayTitle;

                    default:
                        return val == DefaultableBoolean.True;
                }

            }
        }
        #endregion //DisplayTitleResolved

        /// <summary>
        /// Returns a boolean value indicating if the DisplayTitle property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayTitle property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayTitle()
        {
            return this.displayTitle != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Restores the DisplayTitle property to its default state.
        /// </summary>
        public void ResetDisplayTitle()
        {
            this.displayTitle = DefaultableBoolean.Default;
        }
        #endregion //DisplayTitle

        #region Title

        /// <summary>
        /// Returns or sets the title to be displayed on the tooltip for the element.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets the title to be displayed on the tooltip for the element. If a title is not set, the <see cref="ToolTipSettings.DefaultTitle"/> will be the title.
        /// </para>
        /// </remarks>
        [LocalizedDescription("LD_ToolTipSettings_P_Title")]
        [LocalizedCategory("LC_Appearance")]
        public string Title
        {
            get
            {
                // The getter never returns null, so callers and the designer see "" for an unset
                // title. ShouldSerializeTitle and TitleResolved read the field directly to tell
                // "unset" from "set".
                if (this.title != null)
                    return this.title;

                return string.Empty;
            }
            set
            {
                // The comparison uses the raw field, not the Title getter, which maps null to "".
                // Assigning "" over null is therefore a change, stores "", and marks Title for
                // serialization.
                if (value != this.title)
                {
                    this.title = value;

                    this.NotifyPropChange(GanttViewPropertyIds.Title);
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the Title property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the Title property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeTitle()
        {
            return this.title != null;
        }

        /// <summary>
        /// Restores the Title property to its default state (null).
        /// </summary>
        public void ResetTitle()
        {
            this.title = null;
        }

        #region DefaultTitle

        /// <summary>
        /// Returns the tooltip title for the <see cref="Task"/> object.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public virtual string DefaultTitle
		{
			get
			{
                // The default title comes from the localized resources, so it follows the UI
                // culture. Each variant overrides this with its own resource key.
                return SR.GetString( "ToolTipSettings_DefaultTitle" );
			}
		}

        #endregion //DefaultTitle

        #region TitleResolved

        /// <summary>
        /// Returns a string representing the title of the tooltip.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public string TitleResolved
        {
            get
            {
                // As with the date format, an empty title counts as unset, so the per-type
                // DefaultTitle is shown. DisplayTitleResolved decides separately whether any title
                // appears at all.
                if (!string.IsNullOrEmpty(this.title))
                    return this.title;

                return this.DefaultTitle;
            }
        }
        #endregion //TitleResolved

        #endregion //Title

        #region DateTimeFormat

        /// <summary>
        /// Returns or sets the string that will be used to format the <b>Start, End, and Deadline</b> date/times for the task as displayed in the tooltip.
        /// </summary>
        /// <remarks>
        /// <p class="body">The DateTimeFormat accepts the following parameters:</p>
        /// <list type="table">
        ///	<listheader>
        ///		<term>Character</term>
        ///		<description>Description</description>
        ///	</listheader>
        ///	<item>
        ///		<term>h</term>
        ///		<description>The hour, using a 12-hour clock from 1 to 12.</description>
        ///	</item>
        ///	<item>
        ///		<term>hh</term>
        ///		<description>The hour, using a 12-hour clock from 01 to 12.</description>
        ///	</item>
        ///	<item>
        ///		<term>H</term>
        ///		<description>The hour, using a 24-hour clock from 0 to 23.</description>
        ///	</item>
        /// <item>
        ///		<term>HH</term>
        ///		<description>The hour, using a 24-hour clock from 00 to 23.</description>
        ///	</item>
        ///	<item>
        ///		<term>m</term>
        ///		<description>The minute, from 0 through 59.</description>
        ///	</item>
        ///	<item>
        ///		<term>mm</term>
        ///		<description>The minute, from 00 through 59.</description>
        ///	</item>
        ///	<item>
        ///		<term>s</term>
        ///		<description>The second, from 0 through 59.</description>
        ///	</item>
        ///	<item>
        ///		<term>ss</term>
        ///		<description>The second, from 00 through 59.</description>
        ///	</item>
        ///	<item>
        ///		<term>t</term>
        ///		<description>The first character in the AM/PM designator.</description>
        ///	</item>
        ///	<item>
        ///		<term>tt</term>
        ///		<description>The AM/PM designator.</description>
        ///	</item>
        ///	<item>
        ///		<term>d</term>
        ///		<description>The day of the month, from 1 through 31.</description>
        ///	</item>
        ///	<item>
        ///		<term>dd</term>
        ///		<description>The day of the month, from 01 through 31.</description>
        ///	</item>
        ///	<item>
        ///		<term>ddd</term>
        ///		<description>The abbreviated name of the day of the week</description>
        ///	</item>
        ///	<item>
        ///		<term>dddd</term>
        ///		<description>The full name of the day of the week.</description>
        ///	</item>
        ///	<item>
        ///		<term>f</term>
        ///		<description>The tenths of a second in date and time values.</description>
        ///	</item>
        ///	<item>
        ///		<term>ff</term>
        ///		<description>The hundredths of a second in date and time values.</description>
        ///	</item>
        ///	<item>
        ///		<term>fff</term>
        ///		<description>The milliseconds in date and time values.</description>
        ///	</item>
        ///	<item>
        ///		<term>M</term>
        ///		<description>The month, from 1 through 12.</description>
        ///	</item>
        ///	<item>
        ///		<term>MM</term>
        ///		<description>The month, from 01 through 12.</description>
        ///	</item>
        ///	<item>
        ///		<term>MMM</term>
        ///		<description>The abbreviated name of the month.</description>
        ///	</item>
        ///	<item>
        ///		<term>MMMM</term>
        ///		<description>The full name of the month.</description>
        ///	</item>
        ///	<item>
        ///		<term>y</term>
        ///		<description>The year, from 0 to 99.</description>
        ///	</item>
        ///	<item>
        ///		<term>yy</term>
        ///		<description>The year, from 00 to 99.</description>
        ///	</item>
        ///	<item>
        ///		<term>yyy</term>
        ///		<description>The year with a minimum of three digits.</description>
        ///	</item>
        ///	<item>
        ///		<term>yyyy</term>
        ///		<description>The year as a four-digit number</description>
        ///	</item>
        ///</list>
        /// </remarks>
        [LocalizedDescription("LD_ToolTipSettings_P_DateTimeFormat")]
        [LocalizedCategory("LC_Behavior")]
        public string DateTimeFormat
        {
            get
            {
                // The getter maps null to "" so it never returns null. The resolved value and the
                // serialization check use the field instead, to distinguish an unset format.
                if (this.dateTimeFormat != null)
                    return this.dateTimeFormat;

                return string.Empty;
            }
            set
            {
                // The comparison is against the raw field rather than the DateTimeFormat getter.
                // Assigning "" while the field is null therefore counts as a change, and the empty
                // string is stored.
                if (value != this.dateTimeFormat)
                {
                    // Validation runs before the field is assigned. If the format is rejected, the
                    // previous value and any listeners stay unchanged. Setting the same value
                    // again skips validation and notification because of the equality check above.
                    Task.VerifyDateTimeFormat(value);

                    this.dateTimeFormat = value;

                    this.NotifyPropChange(GanttViewPropertyIds.DateTimeFormat);
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DateTimeFormat property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DateTimeFormat property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDateTimeFormat()
        {
            return this.dateTimeFormat != null;
        }

        /// <summary>
        /// Restores the DateTimeFormat property to its default state (null).
        /// </summary>
        public void ResetDateTimeFormat()
        {
            this.dateTimeFormat = null;
        }

        #region DefaultDateTimeFormatResolved

        /// <summary>
        /// Returns the default date time format string based on the current culture regional settings.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public virtual string DefaultDateTimeFormat
        {
            get
            {
                // The default format is built once per instance and cached. A culture change after
                // the first read is not picked up until a new settings object exists. For example,
                // with a short date pattern of "M/d/yyyy" the cached value is "ddd M/d/yyyy",
                // which yields something like "Mon 3/4/2024".
                if ( this.cachedDefaultDateTimeFormat == null )
                    this.cachedDefaultDateTimeFormat = "ddd " + CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern;

                return this.cachedDefaultDateTimeFormat;
            }
        }

        #endregion //DefaultDateTimeFormatResolved 
        
        #region DateTimeFormatResolved

        /// <summary>
        /// Returns a string that represents the formatting that should be applied to date/times in the tooltip. 
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns a string that represents the formatting that should be applied to date/times in the tooltip. 
        /// If the DateTimeFormat property has been set, the DateTimeFormat value is returned. Otherwise returns 
        /// the result of <see cref="ToolTipSettings.DefaultDateTimeFormat"/> property.
        /// </para>
        /// </remarks>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public string DateTimeFormatResolved
        {
            get
            {
                // Null and an empty string are treated alike here, so setting DateTimeFormat to ""
                // falls back to the culture default. The raw field is still non-null in that case,
                // so ShouldSerializeDateTimeFormat reports it as set.
                if ( !string.IsNullOrEmpty( this.dateTimeFormat ) )
                    return this.dateTimeFormat;
                else
                    return this.DefaultDateTimeFormat;
            }
        }
        #endregion //DateTimeFormatResolved

        #endregion //DateTimeFormat 
        
        #region DisplayToolTip

        /// <summary>
        /// Returns or sets whether the tooltip should appear for the element.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// Returns or sets whether the tooltip should appear for the element.
        /// </para>
        /// </remarks>
        [LocalizedDescription("LD_RelatedToolTipSettings_P_DisplayToolTip")]
        [LocalizedCategory("LC_Behavior")]
        public bool DisplayToolTip
        {
            get
            {
                return this.displayToolTip;
            }
            set
            {
                if (value != this.displayToolTip)
                {
                    this.displayToolTip = value;

                    this.NotifyPropChange(GanttViewPropertyIds.DisplayToolTip);
                }
            }
        }

        /// <summary>
        /// Returns a boolean value indicating if the DisplayToolTip property needs to be serialized.
        /// </summary>
        /// <returns>Returns true if the DisplayToolTip property has been set and needs to be serialized.</returns>
        protected bool ShouldSerializeDisplayToolTip()
        {
            // The default is true, so only an explicit false needs to be persisted. Designer
            // output stays empty for untouched settings.
            return this.displayToolTip == false;
        }

        /// <summary>
        /// Restores the DisplayToolTip property to its default state (true).
        /// </summary>
        public void ResetDisplayToolTip()
        {
            // This sets the field directly, so unlike the DisplayToolTip setter no property change
            // notification is raised.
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
            // Each check returns true for any non-default value, and evaluation stops at the first
            // one found. Tag serialization comes from SubObjectBase. Together they decide whether
            // the whole settings object is written out by the designer.
            return
                this.ShouldSerializeAppearance()
                || this.ShouldSerializeDisplayDeadline()
                || this.ShouldSerializeDisplayDuration()
                || this.ShouldSerializeDisplayEndDateTime()
                || this.ShouldSerializeDisplayName()
                || this.ShouldSerializeDisplayPercentComplete()
                || this.ShouldSerializeDisplayCompleteThrough()
                || this.ShouldSerializeDisplayStartDateTime()
                || this.ShouldSerializeDisplayTitle()
                || this.ShouldSerializeTitle()
                || this.ShouldSerializeDateTimeFormat()
                || this.ShouldSerializeDisplayToolTip()
                || this.ShouldSerializeTag()
                ;
        }

        /// <summary>
        /// Restores all property values back to their default states.
        /// </summary>
        public void Reset()
        {
            // Each reset writes its field directly. Listeners receive no NotifyPropChange for a
            // full reset, so a caller that needs a repaint must trigger one itself.
            this.ResetAppearance();
            this.ResetDisplayDeadline();
            this.ResetDisplayDuration();
            this.ResetDisplayEndDateTime();
            this.ResetDisplayName();
            this.ResetDisplayPercentComplete();
            this.ResetDisplayStartDateTime();
            this.ResetDisplayTitle();
            this.ResetTitle();
            this.ResetDateTimeFormat();
            this.ResetDisplayToolTip();
            this.ResetTag();
        }

        /// <summary>
        /// Returns a string that represents the current object.
        /// </summary>
        public override string ToString()
        {
            // An empty string keeps the expandable property grid row from showing the type name
            // next to the settings object.
            return string.Empty;
        }

        #endregion //--Base Class Overrides--
    }

    #region ToolTipSettingsSummary Class

    /// <summary>
    /// Contains the settings for the tool tip associated with tasks which have a <see cref="Task.TaskType"/> of <see cref="TaskType.Summary"/>.
    /// </summary>
    public class ToolTipSettingsSummary : ToolTipSettings
    {
        /// <summary>
        /// The summary variant only changes the default title. All display defaults are inherited
        /// from ToolTipSettings.
        /// </summary>
        internal ToolTipSettingsSummary()
        {
        }

        /// <summary>
        /// Returns the tooltip title for the <see cref="Task"/> object with a <see cref="Task.TaskType"/> of <see cref="TaskType.Summary"/>.
        /// </summary>
        public override string DefaultTitle
        {
            get
            {
                return SR.GetString("ToolTipSettings_DefaultTitle_Summary");
            }
        }
    }
    #endregion //ToolTipSettingsSummary Class

    #region ToolTipSettingsMilestone Class

    /// <summary>
    /// Contains the settings for the tool tip associated with tasks which have a <see cref="Task.TaskType"/> of <see cref="TaskType.Milestone"/>.
    /// </summary>
    public class ToolTipSettingsMilestone : ToolTipSettings
    {
        internal ToolTipSettingsMilestone()
        {
        }

        #region DefaultDisplayDuration

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayDuration"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public override bool DefaultDisplayDuration
        {
            get
            {
                // A milestone shows only its end date/time by default. Start and duration are
                // suppressed because the milestone is drawn as a single point.
                return false;
            }
        }

        #endregion //DefaultDisplayDuration

        #region DefaultDisplayEndDateTime

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayEndDateTime"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public override bool DefaultDisplayEndDateTime
        {
            get
            {
                // This restates the base default of true so the milestone's visible fields are
                // stated in one place.
                return true;
            }
        }

        #endregion //DefaultDisplayEndDateTime

        #region DefaultDisplayStartDateTime

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayStartDateTime"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public override bool DefaultDisplayStartDateTime
        {
            get
            {
                return false;
            }
        }
        #endregion //DefaultDisplayStartDateTime

        /// <summary>
        /// Returns the tooltip title for the <see cref="Task"/> object with a <see cref="Task.TaskType"/> of <see cref="TaskType.Milestone"/>.
        /// </summary>
        public override string DefaultTitle
        {
            get
            {
                return SR.GetString( "ToolTipSettings_DefaultTitle_Milestone" );
            }
        }
    }
    #endregion //ToolTipSettingsMilestone Class

    #region ToolTipSettingsPercentComplete Class

    /// <summary>
    /// Contains the settings for the tool tip associated with part of a tasks which is defined by the <see cref="Task.PercentComplete"/>
    /// </summary>
    public class ToolTipSettingsPercentComplete : ToolTipSettings
    {
        internal ToolTipSettingsPercentComplete()
        {
        }

        #region DefaultDisplayDuration

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayDuration"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public override bool DefaultDisplayDuration
        {
            get
            {
                // The progress tooltip hides start, end and duration by default, and shows percent
                // complete and complete-through instead.
                return false;
            }
        }

        #endregion //DefaultDisplayDuration

        #region DefaultDisplayEndDateTime

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayEndDateTime"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public override bool DefaultDisplayEndDateTime
        {
            get
            {
                return false;
            }
        }

        #endregion //DefaultDisplayEndDateTime

        #region DefaultDisplayPercentComplete

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayPercentComplete"/> property.
        /// </summary>
        public override bool DefaultDisplayPercentComplete
        {
            get
            {
                // This has no Browsable attribute, unlike the neighboring defaults, so it may show
                // in the property grid as a read-only value.
                return true;
            }
        }
        #endregion //DefaultDisplayPercentComplete

        #region DefaultDisplayStartDateTime

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayStartDateTime"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public override bool DefaultDisplayStartDateTime
        {
            get
            {
                return false;
            }
        }
        #endregion //DefaultDisplayStartDateTime

        #region DefaultDisplayCompleteThrough

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayCompleteThrough"/> property.
        /// </summary>
        public override bool DefaultDisplayCompleteThrough
        {
            get
            {
                return true;
            }
        }
        #endregion //DefaultDisplayCompleteThrough

        #region DefaultTitle

        /// <summary>
        /// Returns the tooltip title for the <see cref="Task"/> object.
        /// </summary>
        public override string DefaultTitle
        {
            get
            {
                return SR.GetString( "ToolTipSettings_DefaultTitle_PercentComplete" );
            }
        }
        #endregion //DefaultTitle


    }
    #endregion //ToolTipSettingsPercentComplete Class

    #region ToolTipSettingsDeadline Class

    /// <summary>
    /// Contains the settings for the tool tip associated with part of a tasks which is defined by the <see cref="Task.Deadline"/>.
    /// </summary>
    public class ToolTipSettingsDeadline : ToolTipSettings
    {
        internal ToolTipSettingsDeadline()
        {
        }

        #region DefaultDeadline

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayDeadline"/> property.
        /// </summary>
        public override bool DefaultDisplayDeadline
        {
            get
            {
                // The deadline tooltip shows the deadline and hides start, duration and end by
                // default. Name and title still follow the base rules.
                return true;
            }
        }
        #endregion //DefaultDeadline

        #region DefaultDisplayStartDateTime

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayStartDateTime"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public override bool DefaultDisplayStartDateTime
        {
            get
            {
                return false;
            }
        }
        #endregion //DefaultDisplayStartDateTime

        #region DefaultDisplayDuration

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayDuration"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public override bool DefaultDisplayDuration
        {
            get
            {
                return false;
            }
        }

        #endregion //DefaultDisplayDuration

        #region DefaultDisplayEndDateTime

        /// <summary>
        /// Returns the default for the <see cref="ToolTipSettings.DisplayEndDateTime"/> property.
        /// </summary>
        [Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public override bool DefaultDisplayEndDateTime
        {
            get
            {
                return false;
            }
        }

        #endregion //DefaultDisplayEndDateTime


        #region DefaultTitle

        /// <summary>
        /// Returns the tooltip title for the <see cref="Task"/> object.
        /// </summary>
        public override string DefaultTitle
		{
			get
			{
                return SR.GetString( "ToolTipSettings_DefaultTitle_Deadline" );
			}
		}


        #endregion //DefaultTitle


    }
    #endregion //ToolTipSettingsDeadline Class
}
