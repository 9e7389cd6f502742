/*
 * Declares two internal contracts for grid columns. One carries only a resource tag. The other
 * adds settings for an optional button, a file dialog, and input checks such as blank or null
 * handling, characters to reject, a numeric range and a maximum length. No implementing class is
 * shown.
 */
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
  #region Interfaces

  interface IDataGridViewCommonColumn
  {
    string RessoureTag { get; set; }
  }

  interface IDataGridViewEditColumn
  {
    string RessoureTag { get; set; }
    bool ShowButton { get; set; }
    string ButtonToolTipText { get; set; }
    string ButtonTag { get; set; }
    string ButtonText { get; set; }
    int ButtonHeight { get; set; }
    int ButtonWidth { get; set; }
    bool ShowDialog { get; set; }
    string DialogDescription { get; set; }
    string DialogTag { get; set; }
    string DialogTitle { get; set; }
    string DialogFilter { get; set; }
    string DialogDefaultPath { get; set; }
    string DialogFileName { get; set; }

    /// <summary>
    /// This is the only member here without a setter, so implementers decide the value themselves.
    /// </summary>
    int InputTypeId { get; }
    bool AutoTextAlign { get; set; }
    bool AllowedBlank { get; set; }
    bool AllowedNull { get; set; }
    string InvalidCharTag { get; set; }
    string InvalidChar { get; set; }
    long? MinValue { get; set; }
    long? MaxValue { get; set; }
    int MaxLength { get; set; }
  }

  #endregion
}
