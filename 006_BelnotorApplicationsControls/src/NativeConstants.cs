/*
 * Win32 mouse-activation message and reply codes kept as constants, with a private constructor so
 * no instance can be made.
 */
namespace Belnotor.Applications.Controls
{
  internal sealed class NativeConstants
  {
    internal const uint WM_MOUSEACTIVATE = 0x0021;
    internal const uint MA_ACTIVATE = 1;
    internal const uint MA_ACTIVATEANDEAT = 2;
    internal const uint MA_NOACTIVATE = 3;
    internal const uint MA_NOACTIVATEANDEAT = 4;

    private NativeConstants()
    {
    }
  }
}
