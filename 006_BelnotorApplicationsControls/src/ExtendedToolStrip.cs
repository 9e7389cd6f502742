/*
 * A tool strip that can pass the activating click through to its items and that localizes its
 * items from resources. With ClickThrough on, WndProc changes the reply to a mouse-activation
 * message so the first click on an inactive window is not discarded. SetResValues walks the items
 * three levels deep, skipping separators and untagged items. It uses GetDropDownItems to find the
 * children of split and drop-down buttons.
 */
using System;
using System.Resources;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
  public class ExtendedToolStrip : ToolStrip, IExtendedControl
  {
    private bool m_clickThrough;

    public ExtendedToolStrip()
    {
    }

    #region Properties

    public bool ClickThrough
    {
      get { return m_clickThrough; }
      set { m_clickThrough = value; }
    }

    #endregion

    protected override void WndProc(ref Message m)
    {
      base.WndProc(ref m);
      // This runs after base.WndProc because it rewrites the reply the base produced:
      // activate-and-eat becomes plain activate, and any other reply is left alone.
      if (m_clickThrough && m.Msg == NativeConstants.WM_MOUSEACTIVATE && m.Result == (IntPtr)NativeConstants.MA_ACTIVATEANDEAT)
      {
        m.Result = (IntPtr)NativeConstants.MA_ACTIVATE;
      }
    }

    #region Interface IExtendedControl

    //Interface
    public ResourceManager ResManager
    {
      set
      {
        Common.ResManager = value;
      }
    }

    /// <summary>
    /// Returns null for any item that is neither a split button nor a drop-down button, which tells
    /// the caller not to descend.
    /// </summary>
    private ToolStripItemCollection GetDropDownItems(ToolStripItem tsItem)
    {
      ToolStripItemCollection items = null;
      try
      {
        //ToolStripSplitButton
        if (tsItem is ToolStripSplitButton)
        {
          items = ((ToolStripSplitButton)tsItem).DropDownItems;
        }
        //ToolStripDropDownButton
        if(tsItem is ToolStripDropDownButton)
        {
          items = ((ToolStripDropDownButton)tsItem).DropDownItems;
        }
      }
      catch
      {
      }

      return items;
    }

    //Interface
    public bool SetResValues(ResourceManager resManager)
    {
      bool hasError = false;
      try
      {
        Common.ResManager = resManager;
        foreach (ToolStripItem tsItem in this.Items)
        {
          if (tsItem is ToolStripSeparator) { continue; }
          if (tsItem.Tag != null)
          {
            // Each call overwrites hasError, so the result reflects only the last tagged item
            // handled, unless an exception sets it to true.
            hasError = Common.SetToolStripResStringsbyControl(tsItem);
          }
          //subitems
          ToolStripItemCollection tsItems = GetDropDownItems(tsItem);
          if (tsItems != null)
          {
            foreach (ToolStripItem i in tsItems)
            {
              if (i is ToolStripSeparator) { continue; }
              if (i.Tag != null)
              {
                hasError = Common.SetToolStripResStringsbyControl(i);
              }
              //subitems of subitems
              ToolStripItemCollection tsItems1 = GetDropDownItems(i);
              if (tsItems1 != null)
              {
                // This is the deepest level visited, so items nested below it are not localized.
                foreach (ToolStripItem i1 in tsItems1)
                {
                  if (i1 is ToolStripSeparator) { continue; }
                  if (i1.Tag != null)
                  {
                    hasError = Common.SetToolStripResStringsbyControl(i1);
                  }
                }
              }
            }
          }
        }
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
