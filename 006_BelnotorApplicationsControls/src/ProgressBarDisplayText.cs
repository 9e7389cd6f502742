/*
 * Two display choices: a percentage or a custom text.
 */
namespace Belnotor.Applications.Controls
{
  public enum ProgressBarDisplayText
  {
    Percentage,
    CustomText
  }
}
