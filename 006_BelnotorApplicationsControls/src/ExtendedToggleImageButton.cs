/*
 * A check box drawn as a push button that swaps its image, caption and tooltip whenever its
 * checked state flips. The images take effect as soon as they are assigned. The caption and
 * tooltip come only from SetResValues, which resolves the checked and unchecked tags through
 * Common into a two-entry table. After that, every CheckedChanged reads this table. Until
 * SetResValues has run, the table is empty, so toggling changes only the image.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
  public class ExtendedToggleImageButton : CheckBox, IExtendedControl
  {
    private Image m_imageUnChecked;
    /// <summary>
    /// Key 0 is the unchecked state and key 1 the checked state; each array is laid out as tag,
    /// caption, tooltip.
    /// </summary>
    private Dictionary<int, string[]> m_toggleStrings = new Dictionary<int, string[]>();
    private string m_tagUnChecked = string.Empty;
    private string m_tagChecked = string.Empty;
    private Image m_imageChecked = Properties.Resources.Haken;
    private ToolTip m_toolTip;

    public ExtendedToggleImageButton()
    {
      this.Appearance = Appearance.Button;
      this.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
      // m_imageUnChecked is still null at this point, so the button starts without an image until
      // ImageUnChecked is assigned.
      this.Image = m_imageUnChecked;
      this.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
      // The table is empty here, so the lookup throws, the exception is swallowed and the text
      // stays as it is.
      SetTextByToggleValue();
    }

    #region Properties
    public string TagChecked
    {
      get { return m_tagChecked; }
      set
      {
        m_tagChecked = value;
      }
    }

    public string TagUnChecked
    {
      get { return m_tagUnChecked; }
      set
      {
        m_tagUnChecked = value;
      }
    }

    public Image ImageChecked
    {
      get { return m_imageChecked; }
      set
      {
        m_imageChecked = value;
        this.SetImageByState();
      }
    }

    public Image ImageUnChecked
    {
      get { return m_imageUnChecked; }
      set
      {
        m_imageUnChecked = value;
        this.SetImageByState();
      }
    }

    #endregion

    #region Private
    /// <summary>
    /// Returns false in every case, because hasError is never changed and any missing key or short
    /// array is swallowed by the empty catch.
    /// </summary>
    private bool SetTextByToggleValue()
    {
      bool hasError = false;

      try
      {
        int iKey = 0;
        if (Checked)
        {
          iKey = 1;
        }
        string[] values = m_toggleStrings[iKey];
        this.Text = values[1];
        // The tooltip is created on first use and reused afterwards, and Dispose releases it.
        if (m_toolTip == null)
        {
          m_toolTip = new ToolTip();
        }
        m_toolTip.SetToolTip(this, values[2]);
      }
      catch
      {
      }

      return hasError;
    }

    private void SetImageByState()
    {
      if (Checked)
      {
        this.Image = m_imageChecked;
      }
      else
      {
        this.Image = m_imageUnChecked;
      }
    }
    #endregion

    /// <summary>
    /// Text and image are updated before the base call raises CheckedChanged, so handlers already
    /// see the new caption and image.
    /// </summary>
    protected override void OnCheckedChanged(EventArgs e)
    {
      SetTextByToggleValue();
      SetImageByState();
      base.OnCheckedChanged(e);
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

    #region Interface IExtendedControl

    //Interface
    public System.Resources.ResourceManager ResManager
    {
      set
      {
        Common.ResManager = value;
      }
    }

    //Interface
    public bool SetResValues(System.Resources.ResourceManager resManager)
    {
      bool hasError = false;
      try
      {
        Common.ResManager = resManager;
        // The table is rebuilt on each call, so tags changed since the last call are picked up.
        m_toggleStrings = new Dictionary<int, string[]>();
        string[] uncheck = new string[] { m_tagUnChecked, "", "" };
        m_toggleStrings.Add(0, uncheck);
        string[] check = new string[] { m_tagChecked, "", "" };
        m_toggleStrings.Add(1, check);
        for (int i = 0; i < m_toggleStrings.Count; i++)
        {
          string[] values = m_toggleStrings[i];
          string caption = values[1];
          string toolTip = values[2];
          // hasError is overwritten on each pass and finally by SetTextByToggleValue, which
          // returns false, so true comes back only from the catch.
          hasError = Common.GetRestValueByTag(values[0], ref caption, ref toolTip);
          values[1] = caption;
          values[2] = toolTip;
          m_toggleStrings[i] = values;
        }
        hasError = SetTextByToggleValue();
      }
      catch
      {
        hasError = true;
      }
      return hasError;
    }


    #endregion
  }
}
