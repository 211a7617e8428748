/*
 * COM enumeration with two values, vbFlat as 0 and vb3D as 1.
 */
using System;
using System.Runtime.InteropServices;

namespace NumericBox
{
    [Guid("83C177F1-2254-11D6-9A02-0080296A949A")]
    public enum AppearanceEnum
    {
        vbFlat,
        vb3D
    }
}
