/*
 * A Windows Forms button whose caption and resource lookup key come from a fixed set of standard
 * button kinds. Assigning ValueType writes the kind's enum name into Text. SetResValues then puts
 * the same name into Tag before handing the button to the shared Common resource helper, so the
 * kind chosen earlier decides which resource strings that helper can look up. XAdjust and YAdjust
 * are plain stored values for the IExtendedControl contract.
 */
using System;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    public class ExtendedButton : Button, IExtendedControl
    {
        #region enumerations
        /// <summary>
        /// None is the default and leaves Text untouched; every other member's name doubles as the
        /// default caption and resource tag.
        /// </summary>
        public enum ButtonType
        {
            None,
            Yes,
            No,
            OK,
            Cancel,
            Retry,
            Ignore,
            Exit,
            Stop,
            End,
            Close,
            Print,
            Preview,
            Select,
            Browser,
            Help,
            Finish,
            Next,
            Back,
            Mail,
            Send,
            Property
         }
        #endregion enumerations
        #region constructors
        public ExtendedButton():base()
        {
            return;
        }
        #endregion constructors

        #region properties

        /// <summary>
        /// Setting it applies the kind at once; setting None afterwards keeps the previous caption
        /// rather than clearing it.
        /// </summary>
        public ButtonType ValueType
        {
            get { return this.m_buttonType; }
            set
            {
                this.m_buttonType = value;
                this.SetPropertiesByType();
            }
        }
        #endregion properties

        #region methods

        /// <summary>
        /// Maps the current kind onto control properties, e.g. Close sets Text to "Close", while
        /// None leaves Text as it is. It returns false on every path.
        /// </summary>
        private bool SetPropertiesByType()
        {
            bool hasError = false;
            switch (m_buttonType)
            {
                case ButtonType.None:
                    break;

                default:
                    this.Text = m_buttonType.ToString();
                    break;
            }
            return hasError;
        }

        #endregion methods

        #region members & variables
        
        private int m_xAdjust;
        private int m_yAdjust;
        private ButtonType m_buttonType = ButtonType.None;

        #endregion members & variables

        #region IExtendedControls

        public int XAdjust
        {
            get { return m_xAdjust; }
            set { m_xAdjust = value; }
        }

        public int YAdjust
        {
            get { return m_yAdjust; }
            set { m_yAdjust = value; }
        }
        #endregion IExtendedControls

        #region IExtendedControls Methods

        public System.Resources.ResourceManager ResManager
        {
            set { Belnotor.Applications.Controls.Common.ResManager = value; }
        }

        /// <summary>
        /// The manager is stored in Common rather than on this button, so other controls using that
        /// helper see it too. Tag is overwritten only when a kind is set. Any exception is
        /// swallowed and reported by returning true.
        /// </summary>
        public bool SetResValues(System.Resources.ResourceManager resManager)
        {
            bool hasError = false;
            try
            {
                Belnotor.Applications.Controls.Common.ResManager = resManager;
                if (m_buttonType != ButtonType.None)
                {
                    this.Tag = m_buttonType.ToString();
                }
                Belnotor.Applications.Controls.Common.SetControlResStringsbyControl(this);
            }
            catch
            {
                hasError = true;
            }
            return hasError;
        }
        #endregion IExtendedControls Methods
    }
}
