/*
 * Button that steps through numbered states, each stored in ToggleStrings as a key mapped to a
 * string array of resource tag, caption and tool tip. AddToggleTag appends states with keys 0, 1,
 * 2 and so on. SetResValues then fills captions and tool tips from the tags through Common, takes
 * the starting state from Tag and shows it. Each click advances ToggleValue, wrapping to 0 after
 * the last key when AutoToggle is on, and shows the matching caption and tool tip before Click
 * handlers run.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    public class ExtendedToggleButton : Button, IExtendedControl
    {
        #region Methods
        public bool SetResValues(System.Resources.ResourceManager resManager)
        {
            bool err = false;
            try
            {
                Common.ResManager = resManager;
                for (int i = 0; i < m_toggleStrings.Count; i++)
                {
                    // Each array needs at least three items, tag, caption and tool tip; the lookup
                    // results are written back into the same array.
                    string[] values = m_toggleStrings[i];
                    string text = values[1];
                    string toolTipText = values[2];
                    err = Common.GetRestValueByTag(values[0], ref text, ref toolTipText);
                    values[1] = text;
                    values[2] = toolTipText;
                    m_toggleStrings[i] = values;
                }
                if (this.Tag!=null)
                {
                    // Tag must convert to an int, so "2" selects the third state; anything else
                    // throws and the method returns true.
                    this.m_toggleValue = Convert.ToInt32(this.Tag);
                }
                err = SetTextByToggleValue();
            }
            catch
            {
                err = true;
            }
            return err;
             
        }
        public System.Resources.ResourceManager ResManager
        {
            set { Common.ResManager = value; }
        }
        #endregion
        #region constructor
        public ExtendedToggleButton()
        {
        }
        #endregion
        #region Properties
        public Dictionary<int, string[]> ToggleStrings
        {
            get { return m_toggleStrings; }
            set { m_toggleStrings = value; }
        }
        private int m_toggleValue = 0;
        public bool AutoToggle
        {
            get { return m_autoToggle; }
            set { m_autoToggle = value; }
        }
        public int ToggleValue
        {
            get { return m_toggleValue; }
            set { 
                m_toggleValue = value;
                SetTextByToggleValue();
            }
        }
        #endregion
        #region private variables
        private Dictionary<int, string[]> m_toggleStrings = new Dictionary<int, string[]>();
        private bool m_autoToggle = true;
        private ToolTip m_toolTip = null;
        #endregion
        #region public Methods
        public bool AddToggleTag(int toggleTag)
        {
            return AddToggleTag(toggleTag.ToString());
        }
        public bool AddToggleTag(string toggleTag)
        {
            bool err = false;
            try
            {
                string[] strItems = { toggleTag, "", "" };
                // The key is the current count, so three calls give 0, 1 and 2; a key already
                // present throws and the method returns true.
                m_toggleStrings.Add(m_toggleStrings.Count, strItems);
            }
            catch
            {
                err = true;
            }
            return err;
        }
        #endregion
        private bool SetTextByToggleValue()
        {
            bool err = false;
            try
            {
                // An unknown value leaves caption and tool tip unchanged; the method returns false
                // in every case, since err is never set.
                if (m_toggleStrings.ContainsKey(m_toggleValue))
                {
                    string[] values = m_toggleStrings[m_toggleValue];
                    this.Text = values[1];
                    if (m_toolTip == null)
                    {
                        // One ToolTip is kept and reused, and Dispose releases it.
                        m_toolTip = new System.Windows.Forms.ToolTip();
                    }
                    m_toolTip.SetToolTip(this, values[2]);

                }
            }
            catch { }
            return err;
        }
        protected override void OnClick(EventArgs e)
        {
            if (m_autoToggle)
            {
                m_toggleValue++;
                // Wraps on Count: with three states, 2 advances to 3 and falls back to 0, which
                // presumes keys run from 0 without gaps.
                if (m_toggleValue >= m_toggleStrings.Count)
                {
                    m_toggleValue = 0;
                }
            }
            SetTextByToggleValue();
            // The caption changes before base.OnClick, so Click handlers already see the new
            // ToggleValue.
            base.OnClick(e);
        }
        protected override void Dispose(bool disposing)
        {
            if (disposing && m_toolTip != null)
            {
                m_toolTip.Dispose();
                m_toolTip = null;
            }
            base.Dispose(disposing);
        }
    }
}
