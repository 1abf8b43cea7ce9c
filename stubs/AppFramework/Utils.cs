// Stand-in for the application framework library's environment helper (csLib.Utils).
using System;

namespace csLib {
    public static class Utils {
        /// <summary>True when the program runs in UAT: the environment variable CSLIB_UAT is "1".
        /// Read at each call, so a run or a test can switch it.</summary>
        public static bool IsUAT() {
            return Environment.GetEnvironmentVariable("CSLIB_UAT") == "1";
        }
    }
}
