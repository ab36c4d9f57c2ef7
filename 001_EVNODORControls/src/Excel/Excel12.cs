/*
 * Declares the Excel COM automation interfaces and enums that this assembly binds to, each marked
 * with TypeIdentifier so the runtime treats it as equivalent to the type library's own type. Calls
 * flow from Workbooks.Open to a workbook, whose Worksheets indexer yields sheets. A worksheet's
 * Range then exposes cell values, Formula and Borders, and each Border's LineStyle takes an
 * XlLineStyle value. Workbooks are written through SaveAs and released through Close. Arguments
 * typed object cross as VARIANTs, so optional ones may be left out.
 */
namespace Excel
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.Versioning;

    /// <summary>
    /// InterfaceType value 2 is ComInterfaceType.InterfaceIsIDispatch, so calls are late-bound
    /// through IDispatch and resolved by each member's DispId rather than by declaration order.
    /// </summary>
    [Guid("00020854-0000-0000-C000-000000000046"), TypeIdentifier, ComImport, InterfaceType((short) 2)]
    public interface Border
    {
        /// <summary>
        /// LineStyle is typed object and marshaled as a VARIANT, so an XlLineStyle member is boxed
        /// when assigned, and a read returns an object the caller must convert.
        /// </summary>
        [DispId(0x77)]
        object LineStyle
        {
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x77)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x77)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }
    }

    /// <summary>
    /// The scope GUID and name in TypeIdentifier tie this enum to the type library's own. Member
    /// values are passed unchanged to the server, so none may be renumbered, the negative ones
    /// included.
    /// </summary>
    [TypeIdentifier("00020813-0000-0000-c000-000000000046", "Excel.XlLineStyle")]
    public enum XlLineStyle
    {
        xlContinuous = 1,
        xlDash = -4115,
        xlDashDot = 4,
        xlDashDotDot = 5,
        xlDot = -4118,
        xlDouble = -4119,
        xlLineStyleNone = -4142,
        xlSlantDashDot = 13
    }

    /// <summary>
    /// This is dispatch-only like Border, and it derives from IEnumerable, so the collection can be
    /// walked with foreach as well as indexed.
    /// </summary>
    [Guid("00020855-0000-0000-C000-000000000046"), TypeIdentifier, ComImport, InterfaceType((short) 2)]
    public interface Borders : IEnumerable
    {
        /// <summary>
        /// DispId 0 is the dispatch default member, so indexing with an XlBordersIndex such as
        /// xlEdgeBottom (9) returns the Border for that one edge.
        /// </summary>
        [IndexerName("_Default"), DispId(0)]
        Border this[[In] XlBordersIndex Index]
        {
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }

    [TypeIdentifier("00020813-0000-0000-c000-000000000046", "Excel.XlBordersIndex")]
    public enum XlBordersIndex
    {
        xlDiagonalDown = 5,
        xlDiagonalUp = 6,
        xlEdgeBottom = 9,
        xlEdgeLeft = 7,
        xlEdgeRight = 10,
        xlEdgeTop = 8,
        xlInsideHorizontal = 12,
        xlInsideVertical = 11
    }

    [TypeIdentifier, Guid("00020846-0000-0000-C000-000000000046"), ComImport, InterfaceType((short) 2)]
    public interface Range : IEnumerable
    {
        /// <summary>
        /// Both indexes are optional VARIANTs. For example, cells[2, 3] addresses row 2, column 3,
        /// and assigning through the indexer sets the value at that position.
        /// </summary>
        [IndexerName("_Default"), DispId(0)]
        object this[[MarshalAs(UnmanagedType.Struct), Optional, In] object RowIndex, [MarshalAs(UnmanagedType.Struct), Optional, In] object ColumnIndex]
        {
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0)]
            [param: In, Optional, MarshalAs(UnmanagedType.Struct)]
            set;
        }

        [DispId(0x1b3)]
        Borders Borders
        {
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1b3)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Formula is exchanged as a VARIANT, so either a formula string or a plain value can be
        /// assigned.
        /// </summary>
        [DispId(0x105)]
        object Formula
        {
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x105)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x105)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }
    }

    /// <summary>
    /// With no InterfaceType attribute, this and the workbook interfaces below get the default dual
    /// type. The indexer returns a bare IDispatch object that must be cast to _Worksheet to reach
    /// Cells or Range.
    /// </summary>
    [Guid("000208D7-0000-0000-C000-000000000046"), TypeIdentifier, ComImport]
    public interface Sheets : IEnumerable
    {
        [IndexerName("_Default"), DispId(0)]
        object this[[MarshalAs(UnmanagedType.Struct), In] object Index]
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
        }
    }

    [TypeIdentifier("00020813-0000-0000-c000-000000000046", "Excel.XlSaveAsAccessMode")]
    public enum XlSaveAsAccessMode
    {
        xlExclusive = 3,
        xlNoChange = 1,
        xlShared = 2
    }

    [Guid("000208DA-0000-0000-C000-000000000046"), TypeIdentifier, ComImport]
    public interface _Workbook
    {
        /// <summary>
        /// LCIDConversion(3) passes the locale ID as the unmanaged argument after the three
        /// declared parameters. SaveAs uses 12 and Open uses 15 in the same way, one past each
        /// method's last parameter index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), LCIDConversion(3), DispId(0x115)]
        void Close([MarshalAs(UnmanagedType.Struct), Optional, In] object SaveChanges, [MarshalAs(UnmanagedType.Struct), Optional, In] object Filename, [MarshalAs(UnmanagedType.Struct), Optional, In] object RouteWorkbook);
        /// <summary>
        /// Every parameter except AccessMode is an optional VARIANT. AccessMode is typed
        /// XlSaveAsAccessMode and defaults to xlNoChange (1) when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), LCIDConversion(12), DispId(0x785)]
        void SaveAs([MarshalAs(UnmanagedType.Struct), Optional, In] object Filename, [MarshalAs(UnmanagedType.Struct), Optional, In] object FileFormat, [MarshalAs(UnmanagedType.Struct), Optional, In] object Password, [MarshalAs(UnmanagedType.Struct), Optional, In] object WriteResPassword, [MarshalAs(UnmanagedType.Struct), Optional, In] object ReadOnlyRecommended, [MarshalAs(UnmanagedType.Struct), Optional, In] object CreateBackup, [Optional, In, DefaultParameterValue(XlSaveAsAccessMode.xlNoChange)] XlSaveAsAccessMode AccessMode, [MarshalAs(UnmanagedType.Struct), Optional, In] object ConflictResolution, [MarshalAs(UnmanagedType.Struct), Optional, In] object AddToMru, [MarshalAs(UnmanagedType.Struct), Optional, In] object TextCodepage, [MarshalAs(UnmanagedType.Struct), Optional, In] object TextVisualLayout, [MarshalAs(UnmanagedType.Struct), Optional, In] object Local);
        /// <summary>
        /// The returned Sheets indexer takes a VARIANT, so either a number or a string can select a
        /// sheet.
        /// </summary>
        [DispId(0x1ee)]
        Sheets Worksheets
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1ee)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }

    [TypeIdentifier, DefaultMember("_Default"), Guid("000208DB-0000-0000-C000-000000000046"), ComImport]
    public interface Workbooks : IEnumerable
    {
        /// <summary>
        /// Only Filename is required, and it is marshaled as a BSTR. The other fourteen options are
        /// optional VARIANTs that may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), LCIDConversion(15), DispId(0x783)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Excel.Workbook Open([MarshalAs(UnmanagedType.BStr), In] string Filename, [MarshalAs(UnmanagedType.Struct), Optional, In] object UpdateLinks, [MarshalAs(UnmanagedType.Struct), Optional, In] object ReadOnly, [MarshalAs(UnmanagedType.Struct), Optional, In] object Format, [MarshalAs(UnmanagedType.Struct), Optional, In] object Password, [MarshalAs(UnmanagedType.Struct), Optional, In] object WriteResPassword, [MarshalAs(UnmanagedType.Struct), Optional, In] object IgnoreReadOnlyRecommended, [MarshalAs(UnmanagedType.Struct), Optional, In] object Origin, [MarshalAs(UnmanagedType.Struct), Optional, In] object Delimiter, [MarshalAs(UnmanagedType.Struct), Optional, In] object Editable, [MarshalAs(UnmanagedType.Struct), Optional, In] object Notify, [MarshalAs(UnmanagedType.Struct), Optional, In] object Converter, [MarshalAs(UnmanagedType.Struct), Optional, In] object AddToMru, [MarshalAs(UnmanagedType.Struct), Optional, In] object Local, [MarshalAs(UnmanagedType.Struct), Optional, In] object CorruptLoad);
    }
}
