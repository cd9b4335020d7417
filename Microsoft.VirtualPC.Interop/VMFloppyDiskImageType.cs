/*
 * Floppy image formats, with Unknown as 0 and therefore the default.
 */
namespace Microsoft.VirtualPC.Interop {
    using System;
    using System.Runtime.InteropServices;
    
    
    [Guid("537DF63F-75F4-4871-A1B1-3AF93279F9CC")]
    public enum VMFloppyDiskImageType {
        
        vmFloppyDiskImage_Unknown = 0,
        
        vmFloppyDiskImage_LowDensity = 1,
        
        vmFloppyDiskImage_HighDensity = 2,
        
        vmFloppyDiskImage_DMF = 3,
        
        vmFloppyDiskImage_LowDensitySingleSided = 4,
        
        /// <summary>
        /// Compare these values only for equality. Numeric order does not follow density:
        /// MediumDensity is 5, while HighDensity is 2.
        /// </summary>
        vmFloppyDiskImage_MediumDensity = 5,
        
        vmFloppyDiskImage_HighDensityMSS = 6,
    }
}
