/*
 * A context menu strip that passes its tagged menu items, up to three levels deep, to the Common
 * helper for resource strings. SetResValues first stores the given ResourceManager in
 * Common.ResManager, the same place the write-only ResManager property sets, and then walks the
 * items.
 */
using System.Resources;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    public class ExtendedContextMenuStripBasic : ContextMenuStrip, IExtendedControl
    {


        #region Implement IExtendedControl
        /// <summary>
        /// Write-only; the value goes to Common.ResManager rather than to a field of this menu.
        /// </summary>
        public ResourceManager ResManager
        {
            set { Common.ResManager = value; }
        }

        /// <summary>
        /// Returns true on error. Each helper call overwrites error, so the result reflects the
        /// last tagged item processed, or true if anything threw.
        /// </summary>
        public bool SetResValues(ResourceManager resManager)
        {
            bool error = false;
            try
            {
                Common.ResManager = resManager;

                // Only ToolStripMenuItem entries are visited, so separators and other item types
                // are skipped, and items below the third level are never reached.
                foreach (ToolStripItem item in this.Items)
                {
                    if (item is ToolStripMenuItem)
                    {
                        ToolStripMenuItem menuChild = (ToolStripMenuItem)item;
                        // Only items with a non-null Tag go to the helper; untagged items are
                        // skipped, but their children are still visited.
                        if (menuChild.Tag != null)
                        {
                            error = Common.SetToolStripResStringsbyControl(menuChild);
                        }
                        foreach (ToolStripItem childItem in menuChild.DropDownItems)
                        {
                            if (childItem is ToolStripMenuItem)
                            {
                                ToolStripMenuItem menuChildChild = (ToolStripMenuItem)childItem;
                                if (menuChildChild.Tag != null)
                                {
                                    error = Common.SetToolStripResStringsbyControl(menuChildChild);
                                }
                                foreach (ToolStripItem childChildItem in menuChildChild.DropDownItems)
                                {
                                    if (childChildItem is ToolStripMenuItem)
                                    {
                                        ToolStripMenuItem menuChildChildChild = (ToolStripMenuItem)childChildItem;
                                        if (menuChildChildChild.Tag != null)
                                        {
                                            error = Common.SetToolStripResStringsbyControl(menuChildChildChild);
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            catch
            {
                error = true;
            }
            return error;
        }
        #endregion
    }
}
