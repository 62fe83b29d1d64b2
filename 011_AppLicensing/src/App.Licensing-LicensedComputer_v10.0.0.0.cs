#pragma warning disable 1591

namespace App.Licensing {
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "10.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
    [System.ComponentModel.LicenseProviderAttribute(typeof(global::ComputerLicenseProvider))]
    internal class LicensedComputer : Microsoft.VisualBasic.Devices.Computer {
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
        public LicensedComputer() {
        }
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        static LicensedComputer() {
            System.ComponentModel.LicenseManager.Validate(System.Type.GetTypeFromHandle(global::MetadataHandles.MetadataResolver.GetTypeHandle(33554435)));
        }
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        internal static bool IsLicensed() {
            return true;
        }
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        internal static bool IsActivated() {
            return true;
        }
    }
}
#pragma warning restore 1591
