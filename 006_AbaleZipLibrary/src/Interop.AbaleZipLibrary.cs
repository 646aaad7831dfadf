/*
 * Declares the managed faces of two COM components, one that works on zip archives on disk and one
 * that compresses, decompresses and checksums data in memory, together with a collection type for
 * archive entries and a property-category interface. Each class is marked ComImport, so
 * constructing it with new creates the COM object named by its Guid, and every method is an extern
 * stub whose body the runtime supplies by forwarding the call to that object. The classes repeat
 * their interfaces' members with the same DispIds, so a call through the class or through its
 * interface reaches the same member. The zip operations take no file arguments, so the files they
 * act on come from masks registered earlier on the same instance.
 */
namespace AbaleZipLibrary
{
    using System;
    using System.Collections;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Has no managed state: each extern method forwards to the COM object, and the
    /// abeCompressionError result carries the status instead of an exception.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed), ClassInterface(ClassInterfaceType.None), Guid("EC53AF8C-5CBD-4C08-A957-9C211E314C64")]
    public class AbaleCompressionClass : IAbaleCompression, AbaleCompression
    {
        /// <summary>
        /// Data goes in and comes out as VARIANTs (UnmanagedType.Struct), so the caller passes a
        /// boxed value and must cast the returned object. Because vaSource is ref but marked In
        /// only, changes the component makes to it are not copied back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xbb8)]
        public virtual extern abeCompressionError Compress([In, MarshalAs(UnmanagedType.Struct)] ref object vaSource, [MarshalAs(UnmanagedType.Struct)] out object vaCompressed, [In] bool bEndOfData);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xbb9)]
        public virtual extern abeCompressionError Uncompress([In, MarshalAs(UnmanagedType.Struct)] ref object vaSource, [MarshalAs(UnmanagedType.Struct)] out object vaUncompressed, [In] bool bEndOfData);
        /// <summary>
        /// Returns the checksum as a signed int, so values with the top bit set come back negative.
        /// The previous result is taken as the second argument, so data split into chunks can be
        /// fed in order, each call receiving the last call's return value.
        /// </summary>
        [DispId(0xbba), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int CalculateCrc([In, MarshalAs(UnmanagedType.Struct)] ref object vaData, [In] int lPreviousCrc);
        [DispId(0x176f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool License([In, MarshalAs(UnmanagedType.BStr)] string sLicense);
        /// <summary>
        /// Takes a plain int here, while the zip class's version also takes an abeValueType that
        /// tells it which kind of code is meant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1388)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetErrorDescription([In] int lValue);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-552)]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// ComSourceInterfaces together with _IAbaleZipEvents_Event lets events raised by the COM
    /// object appear as ordinary .NET events on this class. One instance holds the include and
    /// exclude masks between calls, so the mask calls must come before the operation that uses
    /// them.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces(typeof(_IAbaleZipEvents)), Guid("109F62DD-A274-4F75-9A88-3F982B953547")]
    public class AbaleZipClass : IAbaleZip, AbaleZip, _IAbaleZipEvents_Event
    {
        /// <summary>
        /// Returns nothing, so a mask that matches no file shows up only later, in the abeError
        /// returned by the operation that uses it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xbb8)]
        public virtual extern void AddFilesToProcess([In, MarshalAs(UnmanagedType.BStr)] string sFileMask);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xbb9)]
        public virtual extern void AddFilesToExclude([In, MarshalAs(UnmanagedType.BStr)] string sFileMask);
        [DispId(0xc1c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern abeError PreviewFiles([In] bool bCalcCompSize);
        [DispId(0xc1d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern abeError ListZipContents();
        /// <summary>
        /// Like the other operations, reports failure through the abeError value rather than by
        /// throwing, so callers must check it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xc1f)]
        public virtual extern abeError Zip();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xc20)]
        public virtual extern abeError Unzip();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xc21)]
        public virtual extern abeError RemoveFiles();
        [DispId(0xc22), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern abeError TestZipFile([In] bool bCheckCompressedData);
        /// <summary>
        /// All five results come back through out parameters, while the return value only reports
        /// success or failure. The sizes are 32-bit ints, so totals above int.MaxValue cannot be
        /// represented, and the ratio is a short.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xc1e)]
        public virtual extern abeError GetZipFileInformation(out int lNbFiles, out int lCompressedSize, out int lUncompressedSize, out short nCompressionRatio, out bool bSpanned);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552)]
        public virtual extern void AboutBox();
        /// <summary>
        /// Writes the result under sDestFilename; the source is whichever archive the instance
        /// already has selected.
        /// </summary>
        [DispId(0xc88), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern abeError Convert([In, MarshalAs(UnmanagedType.BStr)] string sDestFilename);
        [DispId(0x176f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool License([In, MarshalAs(UnmanagedType.BStr)] string sLicense);
        /// <summary>
        /// The abeValueType argument picks which kind of value lValue is, so the same integer can
        /// map to different texts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1388)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetErrorDescription([In] abeValueType xType, [In] int lValue);
        /// <summary>
        /// xContents is marshaled both ways as IDispatch, so the component can hand back a
        /// different object than the one passed in; the caller reads the returned reference, shaped
        /// as xFormat asks.
        /// </summary>
        [DispId(0xc23), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern abeError GetZipContents([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object xContents, [In] abeContentsFormat xFormat);
        /// <summary>
        /// The path or mask of the files that Zip puts in the archive.
        /// </summary>
        [DispId(0x3e8)]
        public virtual extern string FilesToProcess { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// The archive that Zip writes.
        /// </summary>
        [DispId(0x3e9)]
        public virtual extern string ZipFilename { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    }

    /// <summary>
    /// Abstract, so it only groups constants and is never instantiated; a const is copied into each
    /// caller's compiled code.
    /// </summary>
    [Guid("56A2D05B-8DD4-4032-A4EE-99D2AE787684")]
    public abstract class AbaleZipConstants
    {
        public const int abcLastDisk = 0;
    }

    /// <summary>
    /// Exposes archive entries only through enumeration, so callers iterate with foreach and cannot
    /// index into the collection.
    /// </summary>
    [ComImport, Guid("26D1D5B4-E3E7-4716-A9C2-65EB95B89DC6"), ClassInterface(ClassInterfaceType.None)]
    public class AbaleZipItemsClass : IAbaleZipItems, AbaleZipItems, IEnumerable
    {
        /// <summary>
        /// The custom marshaler wraps the COM enumerator in a .NET IEnumerator, so each item
        /// arrives as an object to be cast by the caller.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Declares the same members and DispIds as AbaleCompressionClass; the two must stay in step or
    /// calls through the interface will reach the wrong member.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), Guid("8756EB8D-233E-45A9-8432-89EF9AD24522")]
    public interface IAbaleCompression
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xbb8)]
        abeCompressionError Compress([In, MarshalAs(UnmanagedType.Struct)] ref object vaSource, [MarshalAs(UnmanagedType.Struct)] out object vaCompressed, [In] bool bEndOfData);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xbb9)]
        abeCompressionError Uncompress([MarshalAs(UnmanagedType.Struct), In] ref object vaSource, [MarshalAs(UnmanagedType.Struct)] out object vaUncompressed, [In] bool bEndOfData);
        [DispId(0xbba), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int CalculateCrc([MarshalAs(UnmanagedType.Struct), In] ref object vaData, [In] int lPreviousCrc);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x176f)]
        bool License([In, MarshalAs(UnmanagedType.BStr)] string sLicense);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1388)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetErrorDescription([In] int lValue);
        [DispId(-552), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
    }

    /// <summary>
    /// Mirrors AbaleZipClass member for member with matching DispIds and marshaling, so code can
    /// hold the object through this interface alone.
    /// </summary>
    [ComImport, Guid("FC80F76C-03C6-48C1-96B1-45C6E87B1794"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IAbaleZip
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xbb8)]
        void AddFilesToProcess([MarshalAs(UnmanagedType.BStr), In] string sFileMask);
        [DispId(0xbb9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddFilesToExclude([In, MarshalAs(UnmanagedType.BStr)] string sFileMask);
        [DispId(0xc1c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        abeError PreviewFiles([In] bool bCalcCompSize);
        [DispId(0xc1d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        abeError ListZipContents();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xc1f)]
        abeError Zip();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xc20)]
        abeError Unzip();
        [DispId(0xc21), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        abeError RemoveFiles();
        [DispId(0xc22), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        abeError TestZipFile([In] bool bCheckCompressedData);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xc1e)]
        abeError GetZipFileInformation(out int lNbFiles, out int lCompressedSize, out int lUncompressedSize, out short nCompressionRatio, out bool bSpanned);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void AboutBox();
        [DispId(0xc88), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        abeError Convert([MarshalAs(UnmanagedType.BStr), In] string sDestFilename);
        [DispId(0x176f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool License([In, MarshalAs(UnmanagedType.BStr)] string sLicense);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1388)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetErrorDescription([In] abeValueType xType, [In] int lValue);
        [DispId(0xc23), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        abeError GetZipContents([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object xContents, [In] abeContentsFormat xFormat);
        [DispId(0x3e8)]
        string FilesToProcess { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x3e9)]
        string ZipFilename { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    }

    /// <summary>
    /// Inherits IEnumerable so foreach works on the collection, and redeclares GetEnumerator with
    /// the COM marshaling attached.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), Guid("DE8D428A-DBFA-4F4E-949E-E3B4480F69F6")]
    public interface IAbaleZipItems : IEnumerable
    {
        /// <summary>
        /// The new modifier hides the inherited IEnumerable.GetEnumerator, so calls go through this
        /// COM-bound declaration and its custom marshaler.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Declared as IUnknown-based, so calls go through the vtable in declaration order; the two
    /// methods must stay in this order.
    /// </summary>
    [ComImport, Guid("4D07FC10-F931-11CE-B001-00AA006884E5"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ICategorizeProperties
    {
        /// <summary>
        /// Maps a property's dispid to a category id returned through the out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MapPropertyToCategory([In] int dispid, [ComAliasName("AbaleZipLibrary.PROPCAT")] out int ppropcat);
        /// <summary>
        /// Returns the display name for a category id, localized for the given lcid, as a BSTR
        /// converted to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetCategoryName([In, ComAliasName("AbaleZipLibrary.PROPCAT")] int PROPCAT, [In] uint lcid, [MarshalAs(UnmanagedType.BStr)] out string pbstrName);
    }

    /// <summary>
    /// Result of the zip operations: 0 is success, any other value a failure.
    /// </summary>
    public enum abeError
    {
        abeSuccess = 0,
        abeNothingToDo = 1,
        abeCannotWriteZipFile = 2
    }

    public enum abeCompressionError
    {
    }

    public enum abeValueType
    {
    }

    public enum abeContentsFormat
    {
    }

    [ComImport, Guid("FC80F76C-03C6-48C1-96B1-45C6E87B1794"), CoClass(typeof(AbaleZipClass))]
    public interface AbaleZip : IAbaleZip, _IAbaleZipEvents_Event
    {
    }

    [ComImport, Guid("8756EB8D-233E-45A9-8432-89EF9AD24522"), CoClass(typeof(AbaleCompressionClass))]
    public interface AbaleCompression : IAbaleCompression
    {
    }

    [ComImport, Guid("DE8D428A-DBFA-4F4E-949E-E3B4480F69F6"), CoClass(typeof(AbaleZipItemsClass))]
    public interface AbaleZipItems : IAbaleZipItems
    {
    }

    /// <summary>
    /// Source interface of the zip control's events; nothing here handles them.
    /// </summary>
    [ComImport, Guid("9E7BC5FB-B602-435A-89BE-681B5EBAA664"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IAbaleZipEvents
    {
    }

    [ComVisible(false)]
    public interface _IAbaleZipEvents_Event
    {
    }
}
