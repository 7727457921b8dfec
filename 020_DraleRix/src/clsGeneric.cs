using Microsoft.Win32;

namespace DraleRix
{
    /// <summary>
    /// Module to contain functions about the machine the program runs on.
    /// </summary>
    public class clsGeneric
    {
        /// <summary>
        /// True on a developer's machine: the same HKLM value that clsWeb.GetAPIURI reads,
        /// SOFTWARE\TALMEVIK Environment, is set to development (1) or localhost (0). A machine
        /// without the value is a customer's.
        /// </summary>
        public bool IsTalmevikDeveloper()
        {
            using (RegistryKey oReg = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\TALMEVIK", false))
            {
                string strEnvironment = oReg == null ? null : oReg.GetValue("Environment") as string;

                return Generic.clsMath.IsNumber(strEnvironment)
                    && (strEnvironment.Trim() == ((int)clsEnums.Environment.Test).ToString() || strEnvironment.Trim() == ((int)clsEnums.Environment.Local).ToString());
            }
        }
    }
}
