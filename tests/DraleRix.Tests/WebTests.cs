using System;
using System.IO;
using Microsoft.Win32;
using Xunit;

namespace DraleRix.Tests
{
    public class WebTests
    {
        [Fact]
        public void EnvironmentRegistryValueSelectsTheApiAddress()
        {
            // Mono keeps HKLM in files; this points it at a folder of the test's own. The key is
            // written under the same name that clsWeb opens, because Mono caches a key by the
            // name it was opened with.
            string strStore = Path.Combine(Path.GetTempPath(), "DraleRixRegistry" + Guid.NewGuid().ToString("N"));
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", strStore);

            try
            {
                Assert.Equal("http://localhost:55038/api/v0.2/", clsWeb.GetAPIURI());

                string[,] astrCases =
                {
                    { "3", "https://p1.api.example/api/v0.2/" },
                    { "2", "https://s1.api.example/api/v0.2/" },
                    { "1", "https://t1.api.example/api/v0.2/" },
                    { "0", "http://localhost:55038/api/v0.2/" },
                    { "live", "http://localhost:55038/api/v0.2/" }
                };

                for (int intCase = 0; intCase < astrCases.GetLength(0); intCase++)
                {
                    using (RegistryKey objKey = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\\TALMEVIK"))
                    {
                        objKey.SetValue("Environment", astrCases[intCase, 0]);
                    }

                    Assert.Equal(astrCases[intCase, 1], clsWeb.GetAPIURI());
                }
            }
            finally
            {
                Registry.LocalMachine.DeleteSubKeyTree(@"SOFTWARE\\TALMEVIK", false);
                Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", null);
                if (Directory.Exists(strStore))
                {
                    Directory.Delete(strStore, true);
                }
            }
        }
    }
}
