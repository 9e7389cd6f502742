/*
 * Lets controls load texts from a ResourceManager, returning true on error.
 */
using System.Resources;

namespace Belnotor.Applications.Controls
{
  public interface IExtendedControl
  {
    bool SetResValues(ResourceManager resManager);
  }
}
