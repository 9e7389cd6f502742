/*
 * A WinForms user control that pairs a plain button with a button-styled check box to show a
 * filter and whether it is on. A click on the button and any change of the check state are passed
 * to the owner as two separate events. A state change also swaps the toggle's image and, when tags
 * are set, its text and tooltip. The widths of the two parts are recomputed from the control
 * width, a gap and a percentage whenever any of these change or the control resizes. Toggle texts
 * are looked up by SetResValues, which copies TagChecked and TagUnChecked at the moment it runs,
 * so those tags should be set before it is called.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Resources;
using System.ComponentModel;
using System.Windows.Forms;

using Belnotor.Applications.Controls.Properties;

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// Class: ExtendedFilterButton
    /// 
    /// This class implements a user control for changing the image on a button.
    /// The purpose is to visaulize a change in the filter state. 
    /// 
    /// A special combination of a button and a toggle button is designed for this purpose.
    /// 
    /// Known limits: set tag -> the reaction of setting the property item is not defined.
    /// 
    /// </summary>
    public class ExtendedFilterButton : UserControl, IExtendedControl
    {
        /// <summary>
        /// declare a new type of custom event
        /// </summary>
        public delegate void ButtonClickedEventHandler(object sender, EventArgs e);
        /// <summary>
        /// The name of that event in the owner control...
        /// </summary>
        public event ButtonClickedEventHandler OnFilterButtonClicked;

        /// <summary>
        /// The name of that event in the owner control...
        /// </summary>
        public event ButtonClickedEventHandler OnStateButtonClicked;
        /// <summary>
        /// Gap in pixels between the filter button and the toggle. It starts at 0, so the toggle
        /// sits directly against the button.
        /// </summary>
        private int m_buttonDistance;
        private System.ComponentModel.IContainer components;
        public Button cmdFilter;
        public CheckBox chkState;
        /// <summary>
        /// Images shown on the toggle for the checked and unchecked states; SetImageByState picks
        /// one of them.
        /// </summary>
        private Image m_imageChecked = Resources.Filter_on;
        private Image m_imageUnChecked = Resources.Filter_off;
        /// <summary>
        /// Key 0 belongs to the checked state and key 1 to the unchecked state. Each array holds
        /// the tag, the display text and the tooltip text. Only SetResValues fills it, so it stays
        /// empty until that call.
        /// </summary>
        private Dictionary<int, string[]> m_toggleStrings = new Dictionary<int, string[]>();
        private string m_tagChecked = string.Empty;
        private string m_tagUnChecked = string.Empty;
        /// <summary>
        /// Share, in percent, of the width left after the gap that goes to the filter button; the
        /// toggle gets the rest.
        /// </summary>
        private int m_percentFilterButton = 60;

        public ExtendedFilterButton()
        {
            // Must run first, because it creates cmdFilter and chkState, which every later step
            // uses.
            this.InitializeComponent();

            this.chkState.Image = this.m_imageUnChecked;

            // With the designer size 196, a gap of 0 and 60 percent, the filter button becomes
            // round(117.6) = 118 wide and the toggle 78 wide, starting at 118.
            this.CalculateButtonWidth();
            // The toggle starts unchecked, so this applies the unchecked image; with both tags
            // still empty the text lookup changes nothing.
            this.SetImageByState();

            // The filter button's image does not depend on the filter state.
            this.cmdFilter.Image = Resources.Filter_new;

            return;
        }

        #region Property block: Button
        /// <summary>
        /// Property: TagChecked -> get: string
        /// </summary>
        public string TagChecked
        {
            get
            {
                return this.m_tagChecked;
            }
            set
            {
                // Only stores the tag; the toggle text is not looked up again until SetResValues
                // runs.
                this.m_tagChecked = value;
            }
        }

        /// <summary>
        /// Property: TagUnChecked -> get: string
        /// </summary>
        public string TagUnChecked
        {
            get
            {
                return this.m_tagUnChecked;
            }
            set
            {
                this.m_tagUnChecked = value;
            }
        }

        /// <summary>
        /// Property: TagFilterButton -> get: string
        /// </summary>
        public string TagFilterButton
        {
            get
            {
                // A Tag that holds a non-string object makes this cast throw; a null Tag is
                // returned as null.
                return (string)this.cmdFilter.Tag;
            }
            set
            {
                this.cmdFilter.Tag = value;
            }
        }

        /// <summary>
        /// Property: TextFilterButton -> get: string
        /// </summary>
        public string TextFilterButton
        {
            get
            {
                return this.cmdFilter.Text;
            }
            set
            {
                this.cmdFilter.Text = value;
            }
        }

        /// <summary>
        /// Property: TextStateButton -> get: string
        /// </summary>
        public string TextStateButton
        {
            get
            {
                return this.chkState.Text;
            }
            set
            {
                this.chkState.Text = value;
            }
        }

        /// <summary>
        /// Property: AligmentStateText -> get: ContentAlignment
        /// </summary>
        public ContentAlignment AligmentStateText
        {
            get
            {
                return this.chkState.TextAlign;
            }
            set
            {
                this.chkState.TextAlign = value;
            }
        }

        /// <summary>
        /// Property: ImageChecked -> get: Image
        /// </summary>
        public Image ImageChecked
        {
            get
            {
                return this.m_imageChecked;
            }
            set
            {
                // The image is refreshed at once so the change shows for the current state; this
                // also reapplies the state text.
                this.m_imageChecked = value;
                this.SetImageByState();
            }
        }

        /// <summary>
        /// Property: ImageUnChecked -> get: Image
        /// </summary>
        public Image ImageUnChecked
        {
            get
            {
                return this.m_imageUnChecked;
            }
            set
            {
                this.m_imageUnChecked = value;
                this.SetImageByState();
            }
        }

        /// <summary>
        /// Property: ImageFilter -> Image
        /// </summary>
        public Image ImageFilter
        {
            get
            {
                return this.cmdFilter.Image;
            }
            set
            {
                this.cmdFilter.Image = value;
            }
        }

        /// <summary>
        /// Property: AligmentStateImage -> get: ContentAlignment
        /// </summary>
        public ContentAlignment AligmentStateImage
        {
            get
            {
                return this.chkState.ImageAlign;
            }
            set
            {
                this.chkState.ImageAlign = value;
            }
        }

        /// <summary>
        /// Property: AligmentFilterImage -> get: ContentAlignment
        /// </summary>
        public ContentAlignment AligmentFilterImage
        {
            get
            {
                return this.cmdFilter.ImageAlign;
            }
            set
            {
                this.cmdFilter.ImageAlign = value;
            }
        }

        /// <summary>
        /// Property: FlatStyleFilter -> get: FlatStyle
        /// </summary>
        public FlatStyle FlatStyleFilter
        {
            get
            {
                return this.cmdFilter.FlatStyle;
            }
            set
            {
                this.cmdFilter.FlatStyle = value;
            }
        }

        /// <summary>
        /// Property: FlatStyleState -> get: FlatStyle
        /// </summary>
        public FlatStyle FlatStyleState
        {
            get
            {
                return this.chkState.FlatStyle;
            }
            set
            {
                this.chkState.FlatStyle = value;
            }
        }

        /// <summary>
        /// Property: ForeColorFilter -> get: Color
        /// </summary>
        public Color ForeColorFilter
        {
            get
            {
                return this.cmdFilter.ForeColor;
            }
            set
            {
                this.cmdFilter.ForeColor = value;
            }
        }

        /// <summary>
        /// Property: ForeColorState -> get: Color
        /// </summary>
        public Color ForeColorState
        {
            get
            {
                return this.chkState.ForeColor;
            }
            set
            {
                this.chkState.ForeColor = value;
            }
        }

        /// <summary>
        /// Property: FilterState -> get: bool
        /// </summary>
        public bool FilterState
        {
            get
            {
                return this.chkState.Checked;
            }
            set
            {
                // Assigning a different value raises CheckedChanged, so a change made in code also
                // swaps the image and fires OnStateButtonClicked.
                this.chkState.Checked = value;
                // Checking the filter enables the toggle, which the designer creates disabled;
                // unchecking leaves Enabled as it is.
                if (this.chkState.Checked == true)
                {
                    this.chkState.Enabled = true;
                }
            }
        }

        /// <summary>
        /// Property: EnabledStateButton -> get: bool
        /// </summary>
        public bool EnabledStateButton
        {
            get
            {
                return this.chkState.Enabled;
            }
            set
            {
                this.chkState.Enabled = value;
            }
        }

        /// <summary>
        /// Property: ButtonDistance -> get: int
        /// </summary>
        public int ButtonDistance
        {
            get
            {
                return m_buttonDistance;
            }
            set
            {
                // Keeps at least 5 pixels for the two parts: with a width of 196, a value of 250
                // becomes 191. Only an upper limit is applied, and it uses the width at the time
                // of setting.
                if (value > (this.Width - 5))
                {
                    value = (this.Width - 5);
                }

                m_buttonDistance = value;
                this.CalculateButtonWidth();

                return;
            }
        }
        
        /// <summary>
        /// Property: PercentFilterButton -> get: int
        /// </summary>
        public int PercentFilterButton
        {
            get
            {
                return m_percentFilterButton;
            }
            set
            {
                // Caps the filter button at 90 percent, so the toggle keeps at least about a tenth
                // of the space.
                if (value > 90)
                {
                    value = 90;
                }
                m_percentFilterButton = value;
                this.CalculateButtonWidth();

                return;
            }
        }

        #endregion Part block: Property

        #region Part block: private methods
        /// <summary>
        /// Method: CalculateButtonWidth -> void
        /// 
        /// Calculate and set the width of the two buttons based on the properties...
        /// </summary>
        private void CalculateButtonWidth()
        {
            // Any exception while resizing is swallowed, and the previous layout stays in place.
            try
            {
                int PartButtonWidth = (this.Width - m_buttonDistance);
                // Example: width 196, gap 10 and 60 percent give a part width of 186 and
                // round(111.6) = 112. Math.Round rounds halves to even, so 92.5 becomes 92.
                int FilterButtonWidth = (int)Math.Round(PartButtonWidth * m_percentFilterButton * 0.01);

                this.cmdFilter.Width = FilterButtonWidth;
                // The toggle takes the remainder, so the two widths plus the gap always add up to
                // the control width (74 in the example).
                this.chkState.Width = (PartButtonWidth - FilterButtonWidth);

                this.cmdFilter.Left = 0;
                // Positions are set again on every call, so the designer anchors are overridden by
                // this layout (122 in the example).
                this.chkState.Left = (this.cmdFilter.Width + m_buttonDistance);
            }
            catch
            {
                return;
            }
        }

        /// <summary>
        /// Method: SetImageByState -> void
        /// 
        /// Set the Image of toggle button based on the current state...
        /// </summary>
        private void SetImageByState()
        {
            if (this.chkState.Checked == true)
            {
                this.chkState.Image = this.m_imageChecked;
            }
            else
            {
                this.chkState.Image = this.m_imageUnChecked;
            }

            // The text depends on the same check state, so it is refreshed together with the
            // image.
            this.SetTextByToggleValue();

            return;
        }

        /// <summary>
        /// Method: SetTextByToggleValue -> bool
        /// 
        /// Set teh Text of toggle button based on the current state...
        /// </summary>
        private bool SetTextByToggleValue()
        {
            // Any exception is swallowed, including a missing dictionary key before SetResValues
            // has run, and the method returns false in every case.
            bool Failed = false;

            try
            {
                bool bToggleValue = false;
                int ToggleDictionaryValue = 0;

                // Unchecked uses key 1 and checked uses key 0. The text is changed only when the
                // tag for the current state is not empty; otherwise the current text stays.
                if (this.chkState.Checked == false)
                {
                    ToggleDictionaryValue = 1;
                    if (this.m_tagUnChecked != string.Empty)
                    {
                        bToggleValue = true;
                    }
                }
                else if (this.m_tagChecked != string.Empty)
                {
                    bToggleValue = true;
                }

                if (bToggleValue == true)
                {
                    // Index 1 holds the display text and index 2 the tooltip text, as stored by
                    // SetResValues.
                    string[] toggleValue = (string[])(this.m_toggleStrings[ToggleDictionaryValue]);

                    this.chkState.Text = toggleValue[1];

                    // Each call creates a new ToolTip component to attach the hover text for the
                    // current state.
                    ToolTip ttState = new ToolTip();
                    ttState.SetToolTip(this.chkState, toggleValue[2]);
                }
            }
            catch
            {
            }

            return Failed;
        }
        #endregion Part block: Private methods

        #region Event block
        /// <summary>
        /// Event: ExtendedFilterButton_SizeChanged -> recalculate the button width 
        /// </summary>
        private void ExtendedFilterButton_SizeChanged(object sender, System.EventArgs e)
        {
            // Keeps the split between the two parts in step with the new size of the control.
            this.CalculateButtonWidth();
        }

        /// <summary>
        /// Event: cmdFilter_Click -> forward to the owner...
        /// </summary>
        private void cmdFilter_Click(object sender, System.EventArgs e)
        {
            // Skips the call when no handler is attached. The sender passed on is this user
            // control, not the inner button.
            if (this.OnFilterButtonClicked != null)
            {
                this.OnFilterButtonClicked.Invoke(this, e);
            }
        }

        /// <summary>
        /// Event: chkState_CheckedChanged -> forward to the owner...
        /// </summary>
        private void chkState_CheckedChanged(object sender, System.EventArgs e)
        {
            // The image and text are updated before the owner is notified, so handlers already see
            // the new look.
            this.SetImageByState();

            if (this.OnStateButtonClicked != null)
            {
                this.OnStateButtonClicked.Invoke(this, e);
            }
        }
        #endregion Event block

        #region IExtendedControls block

        /// <summary>
        /// Property: ResManager -> set:ResourceManger
        /// </summary>
        public ResourceManager ResManager
        {
            set
            {
                // Stores the manager in a static member of Common, which is shared by everything
                // that reads Common.ResManager.
                Belnotor.Applications.Controls.Common.ResManager = value;
            }
        }

        /// <summary>
        /// Method: SetResValues -> bool
        /// 
        /// Method to set all available resource texts.
        /// </summary>
        public bool SetResValues(ResourceManager resManager)
        {
            bool Failed = false;

            try
            {
                // Sets the shared manager first, because the Common lookups below use it.
                Belnotor.Applications.Controls.Common.ResManager = resManager;

                // 1: Button(s)
                this.m_toggleStrings = new Dictionary<int, string[]>();

                // The dictionary is rebuilt on each call and captures the current tags. Text and
                // tooltip start empty and are filled by the loop below.
                string[] strValues = { this.m_tagChecked, "", "" };
                this.m_toggleStrings.Add(0, strValues);

                string[] strValues2 = { this.m_tagUnChecked, "", "" };
                this.m_toggleStrings.Add(1, strValues2);

                // The filter button's own resource strings are applied by Common from the control
                // itself.
                Common.SetControlResStringsbyControl(this.cmdFilter);

                // Goes through keys 0 and 1. GetRestValueByTag fills the text and tooltip through
                // its ref arguments. Failed is overwritten on each pass and again afterwards, so
                // the returned value comes from the final SetTextByToggleValue call.
                for (int index = 0; index < this.m_toggleStrings.Count; index++)
                {
                    string[] dictionaryItem = (string[])this.m_toggleStrings[index];
                    string Text = dictionaryItem[1];
                    string ToolTipText = dictionaryItem[2];

                    Failed = Common.GetRestValueByTag(dictionaryItem[0], ref Text, ref ToolTipText);

                    dictionaryItem[1] = Text;
                    dictionaryItem[2] = ToolTipText;

                    this.m_toggleStrings[index] = dictionaryItem;
                }

                // Applies the looked-up text and tooltip to the toggle for its current state.
                Failed = this.SetTextByToggleValue();
            }
            catch
            {
                // Any exception during the lookup makes the method return true.
                Failed = true;
            }

            return Failed;
        }
        #endregion IExtendedControls block

        /// <summary>
        /// Disposes the designer container if one exists, then lets the base class release the
        /// child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if ((disposing) && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Generated code section
        /// <summary>
        /// Designer layout: the filter button is 119 wide at 0 and the toggle 78 wide at 118, so
        /// they overlap by one pixel until the constructor recalculates the split. The toggle
        /// starts disabled with button appearance; FilterState = true or EnabledStateButton enables
        /// it. The click and state handlers and the SizeChanged handler are attached here.
        /// </summary>
        private void InitializeComponent()
        {
            this.cmdFilter = new System.Windows.Forms.Button();
            this.chkState = new System.Windows.Forms.CheckBox();
            this.SuspendLayout();
            // 
            // cmdFilter
            // 
            this.cmdFilter.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Bottom) 
            | AnchorStyles.Left)  
            | AnchorStyles.Right));
            this.cmdFilter.Location = new System.Drawing.Point(0, 0);
            this.cmdFilter.Name = "cmdFilter";
            this.cmdFilter.Size = new System.Drawing.Size(119, 25);
            this.cmdFilter.TabIndex = 0;
            this.cmdFilter.Text = "Filter";
            this.cmdFilter.UseVisualStyleBackColor = true;
            this.cmdFilter.Click += new System.EventHandler(this.cmdFilter_Click);
            // 
            // chkState
            // 
            this.chkState.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Bottom)
            | AnchorStyles.Right));
            this.chkState.Appearance = System.Windows.Forms.Appearance.Button;
            this.chkState.Enabled = false;
            this.chkState.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.chkState.Location = new System.Drawing.Point(118, 0);
            this.chkState.Name = "chkState";
            this.chkState.Size = new System.Drawing.Size(78, 25);
            this.chkState.TabIndex = 1;
            this.chkState.Text = "Ein/Aus";
            this.chkState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.chkState.UseVisualStyleBackColor = true;
            this.chkState.CheckedChanged += new System.EventHandler(this.chkState_CheckedChanged);
            // 
            // ExtendedFilterButton
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.chkState);
            this.Controls.Add(this.cmdFilter);
            this.Name = "ExtendedFilterButton";
            this.Size = new System.Drawing.Size(196, 25);
            this.SizeChanged += new System.EventHandler(this.ExtendedFilterButton_SizeChanged);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
