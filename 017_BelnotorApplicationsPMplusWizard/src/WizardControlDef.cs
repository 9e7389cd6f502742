using System;
using System.Linq;
using Belnotor.Applications.PMplus.Common;
using System.Windows.Forms;
namespace Belnotor.Applications.PMplus.Wizard
{
    // for auto sizing the page contents controls to wizard form. This class contains the contols and their positions
    public class WizardControlDef
    {
        private Control m_wizControl;
        #region "Constructors"
        /// <summary>
        /// constructor for wizard control definitions
        /// </summary>
        /// <param name="wizardControl"></param>
        public WizardControlDef(Control wizardControl)
        {
            // Only the control is set here, so XPosition and YPosition stay 0 and
            // WizardControlName stays empty until assigned.
            this.m_wizControl = wizardControl;
        }
        public WizardControlDef(Control wizardControl, int xPosition, int yPosition)
        {
            this.m_wizControl = wizardControl;
            this.m_xPosition = xPosition;
            this.m_yPosition = yPosition;
        }
        /// <summary>
        /// constructor for wizard control definitions
        /// </summary>
        /// <param name="wizardControlName"></param>
        /// <param name="xPosition"></param>
        /// <param name="yPosition"></param>
        public WizardControlDef(string wizardControlName, int xPosition, int yPosition)
        {
            // This overload identifies the control by name only, so WizardControl stays null until
            // it is assigned and callers must handle that.
            this.m_wizControlName = wizardControlName;
            this.m_xPosition = xPosition;
            this.m_yPosition = yPosition;
        }
        #endregion
        #region "Properties"
        /// <summary>
        /// The wizard control
        /// </summary>
        public System.Windows.Forms.Control WizardControl
        {
            get
            {
                return m_wizControl;
            }
            set
            {
                m_wizControl = value;
            }
        }

        
        // wizard control name
        private string m_wizControlName = String.Empty;
        /// <summary>
        /// Never kept in step with WizardControl; setting one does not update the other.
        /// </summary>
        public string WizardControlName
        {
            get
            {
                return m_wizControlName;
            }
            set
            {
                m_wizControlName = value;
            }
        }


        // position of the control from left
        private int m_xPosition;
        /// <summary>
        /// No range check is made, so negative offsets are stored as given.
        /// </summary>
        public int XPosition
        {
            get
            {
                return m_xPosition;
            }
            set
            {
                m_xPosition = value;
            }
        }
        // position of the control from top
        private int m_yPosition;
        public int YPosition
        {
            get
            {
                return m_yPosition;
            }
            set
            {
                m_yPosition = value;
            }
        }
        #endregion
    }
}
