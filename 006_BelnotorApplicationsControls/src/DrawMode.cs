/*
 * Two drawing directions, numbered from 1, so default zero names neither.
 */
namespace Belnotor.Applications.Controls
{
  public enum DrawMode
  {
    BottomUp = 1,
    TopBottom = 2
  }
}
