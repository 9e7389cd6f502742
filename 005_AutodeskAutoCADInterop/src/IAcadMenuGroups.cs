/*
 * Declares the COM interface for a collection of menu groups, which callers can index, enumerate
 * with foreach, or extend by loading a menu file.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Autodesk.AutoCAD.Interop
{
    [ComImport]
    [Guid("77293000-2927-4C86-90BC-C9F3C6B7834C")]
    [DefaultMember("Item")]
    public interface IAcadMenuGroups : IEnumerable
    {
        /// <summary>
        /// Dispatch ID 0 makes Item the COM default member, and Index is passed as a VARIANT.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        AcadMenuGroup Item([In] [MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// Dispatch ID -4 is the standard enumerator ID, and the custom marshaler wraps the
        /// returned COM enumerator as an IEnumerator.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// BaseMenu may be omitted, and the file name is sent as a BSTR.
        /// </summary>
        [DispId(1610743813)]
        [return: MarshalAs(UnmanagedType.Interface)]
        AcadMenuGroup Load([In] [MarshalAs(UnmanagedType.BStr)] string MenuFileName, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object BaseMenu);
    }
}
