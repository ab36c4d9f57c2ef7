/*
 * Declares the worksheet members used here: Cells returns a Range indexed by row and column, and
 * the indexer selects a block.
 */
namespace Excel
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("000208D8-0000-0000-C000-000000000046"), TypeIdentifier]
    public interface _Worksheet
    {
        [DispId(0xee)]
        Range Cells
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0xee)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Cell2 is optional, so ws["A1"] picks one address while ws[a, b] spans between two
        /// corners.
        /// </summary>
        [DispId(0xc5), IndexerName("Range")]
        Range this[[MarshalAs(UnmanagedType.Struct), In] object Cell1, [MarshalAs(UnmanagedType.Struct), Optional, In] object Cell2]
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
