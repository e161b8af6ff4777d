using System.Security.Principal;

namespace Utility
{
    /// <summary>
    /// Tells whether the process runs with administrator rights. On Windows a non-elevated
    /// process of an administrator is not in the Administrators role; under Mono root is.
    /// </summary>
    public class UacHelper
    {
        public bool IsProcessElevated()
        {
            using (WindowsIdentity identity = WindowsIdentity.GetCurrent())
            {
                return new WindowsPrincipal(identity).IsInRole(WindowsBuiltInRole.Administrator);
            }
        }
    }
}
