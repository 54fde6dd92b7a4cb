/*
 * Exposes an unmanaged image-editing control to .NET as a COM-imported class. The runtime creates
 * the native object from the class GUID and routes each call through the DispIds declared here. No
 * member has a managed body: every method, property accessor and event is extern, so behaviour,
 * argument checks and errors all come from the native component, and failed HRESULTs surface as
 * COM exceptions. Strings cross the boundary as BSTRs and untyped data as VARIANTs. Events flow
 * the other way, from the control's outgoing event interface to handlers attached on the managed
 * side.
 */
namespace csXImage
{
    using System;
    using System.Runtime.InteropServices;
    using stdole;

    /// <summary>
    /// ComImport with ClassInterfaceType.None means no class interface is generated, so callers
    /// reach the members through the implemented interfaces. The ComSourceInterfaces string is a
    /// null-separated list of event interface names ending in a double null. Here it names one
    /// interface, and that is what lets the event declarations at the end of the class hook into
    /// the control's outgoing calls.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("csXImage.IImageBoxEvents\0\0"), Guid("62E57FC5-1CCD-11D7-8344-00C1261173F0"), TypeLibType((short) 0x26), ComImport]
    public class ImageBoxClass : IImageBox, ImageBox, IImageBoxEvents_Event
    {
        /// <summary>
        /// DispIds are the member numbers used when a member is invoked through IDispatch. Changing
        /// one makes late-bound calls reach a different native member, so each must match the
        /// control's type library.
        /// </summary>
        [DispId(1)]
        public virtual extern void CreateWnd();
        [DispId(4)]
        public virtual extern void Brightness([In] int Value, [In] bool DoRed, [In] bool DoGreen, [In] bool DoBlue);
        [DispId(5)]
        public virtual extern void Contrast([In] int Value, [In] bool DoRed, [In] bool DoGreen, [In] bool DoBlue);
        [DispId(6)]
        public virtual extern void Sharpen();
        [DispId(7)]
        public virtual extern void SharpenBy([In] int Value);
        [DispId(8)]
        public virtual extern void Blur();
        [DispId(9)]
        public virtual extern void BlurBy([In] int Value);
        [DispId(10)]
        public virtual extern void Flip([In] TxFlipMode FlipMode);
        [DispId(11)]
        public virtual extern void MergeFile([In, MarshalAs(UnmanagedType.BStr)] string MergeImageFile);
        /// <summary>
        /// The image data is passed as a VARIANT, because UnmanagedType.Struct on an object
        /// parameter requests that. A managed value is wrapped for the native side, and Format
        /// tells the control how to interpret it.
        /// </summary>
        [DispId(12)]
        public virtual extern void MergeBinary([In] TxGraphicsFormat Format, [In, MarshalAs(UnmanagedType.Struct)] object MergeImageBin);
        [DispId(13)]
        public virtual extern void Copy();
        [DispId(14)]
        public virtual extern void Paste();
        [DispId(15)]
        public virtual extern void LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(0x10)]
        public virtual extern void SaveToFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// The result comes back as a VARIANT converted to a managed object, so the caller must
        /// cast it to whatever type the native side actually produced.
        /// </summary>
        [DispId(0x11)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object WriteBinary([In] TxGraphicsFormat Format);
        /// <summary>
        /// Takes data in the same VARIANT form that WriteBinary returns, plus the format used to
        /// decode it.
        /// </summary>
        [DispId(0x12)]
        public virtual extern void ReadBinary([In] TxGraphicsFormat Format, [In, MarshalAs(UnmanagedType.Struct)] object OLEInput);
        [DispId(0x13)]
        public virtual extern void DrawText([In] int X, [In] int Y, [In, MarshalAs(UnmanagedType.BStr)] string TextString);
        [DispId(20)]
        public virtual extern void Clear();
        [DispId(0x15)]
        public virtual extern void Rectangle([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [DispId(0x16)]
        public virtual extern void Ellipse([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [DispId(0x18)]
        public virtual extern void DrawLine([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [DispId(0x19)]
        public virtual extern void Arc([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [In] int X3, [In] int Y3, [In] int X4, [In] int Y4);
        [DispId(0x1a)]
        public virtual extern void Chord([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [In] int X3, [In] int Y3, [In] int X4, [In] int Y4);
        [DispId(0x1b)]
        public virtual extern void Crop([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        /// <summary>
        /// The angle is a float, while the crop and resize members use integer pixel values.
        /// </summary>
        [DispId(0x1c)]
        public virtual extern void Rotate([In] float Angle);
        [DispId(0x1d)]
        public virtual extern void ResizeImage([In] int NewWidth, [In] int NewHeight);
        [DispId(30)]
        public virtual extern void LoadFromURL([In, MarshalAs(UnmanagedType.BStr)] string URL);
        [DispId(0x1f)]
        public virtual extern void NewImage([In] int NewWidth, [In] int NewHeight);
        [DispId(0x20)]
        public virtual extern int NewFileSize([In] TxGraphicsFormat Format);
        /// <summary>
        /// The three TextFont members share one DispId, so they are the get, let and set accessors
        /// of a single COM property. The font type, IFontDisp, comes from the stdole library.
        /// </summary>
        [DispId(-512)][return: ComAliasName("stdole.IFontDisp"), MarshalAs(UnmanagedType.Interface)]
        public virtual extern IFontDisp get_TextFont();
        /// <summary>
        /// Let passes the font interface by value.
        /// </summary>
        [DispId(-512)]
        public virtual extern void let_TextFont([In, ComAliasName("stdole.IFontDisp"), MarshalAs(UnmanagedType.Interface)] IFontDisp Value);
        /// <summary>
        /// Set passes the interface pointer by reference, matching COM put-by-reference property
        /// semantics.
        /// </summary>
        [DispId(-512)]
        public virtual extern void set_TextFont([In, ComAliasName("stdole.IFontDisp"), MarshalAs(UnmanagedType.Interface)] ref IFontDisp Value);
        [DispId(0x3e)]
        public virtual extern int DrawTextBiDiModeFlagsReadingOnly();
        [DispId(0x3f)]
        public virtual extern void InitiateAction();
        [DispId(0x40)]
        public virtual extern bool IsRightToLeft();
        [DispId(0x43)]
        public virtual extern bool UseRightToLeftReading();
        [DispId(0x44)]
        public virtual extern bool UseRightToLeftScrollBar();
        [DispId(0x4a)]
        public virtual extern void SetSubComponent([In] bool IsSubComponent);
        /// <summary>
        /// The negative DispIds here and on TextFont are stock OLE identifiers rather than numbers
        /// specific to this control.
        /// </summary>
        [DispId(-552)]
        public virtual extern void AboutBox();
        /// <summary>
        /// Scaling takes a float percentage, whereas ResizeImage takes explicit integer dimensions.
        /// </summary>
        [DispId(0x3d)]
        public virtual extern void ScaleImage([In] float ScalePercent);
        [DispId(0x4c)]
        public virtual extern void FloodFill([In] int X, [In] int Y);
        [DispId(0x4d)]
        public virtual extern void RoundRect([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [In] int X3, [In] int Y3);
        [DispId(0x4e)]
        public virtual extern void Pie([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [In] int X3, [In] int Y3, [In] int X4, [In] int Y4);
        [DispId(0x54)]
        public virtual extern void SelectRectangle([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [DispId(0x56)]
        public virtual extern void CancelSelection();
        [DispId(0x57)]
        public virtual extern void CropToSelection();
        [DispId(0x59)]
        public virtual extern void SelectEllipse([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [DispId(90)]
        public virtual extern void ReduceRedEye();
        [DispId(0x5b)]
        public virtual extern void MouseSelectRectangle();
        [DispId(0x5c)]
        public virtual extern void MouseSelectEllipse();
        /// <summary>
        /// The two corner points come back only through the four out parameters and there is no
        /// return value, so callers must declare variables to receive them.
        /// </summary>
        [DispId(0x5e)]
        public virtual extern void GetSelectionCoords(out int X1, out int Y1, out int X2, out int Y2);
        /// <summary>
        /// get_FFO_Keywords and set_FFO_Keywords share DispId 0x73, which makes them the two halves
        /// of one indexed property, and Index selects the entry. FNonBrowsable keeps the property
        /// out of property browsers.
        /// </summary>
        [DispId(0x73), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_FFO_Keywords([In] int Index);
        [DispId(0x73), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        public virtual extern void set_FFO_Keywords([In] int Index, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// The Add, Delete, Clear and Insert members work on the same keyword list as the indexed
        /// property. Add returns an int produced by the native side.
        /// </summary>
        [DispId(0x75)]
        public virtual extern int FFO_KeywordsAdd([In, MarshalAs(UnmanagedType.BStr)] string Keyword);
        [DispId(0x76)]
        public virtual extern void FFO_KeywordsDelete([In] int Index);
        [DispId(0x77)]
        public virtual extern void FFO_KeywordsClear();
        [DispId(120)]
        public virtual extern void FFO_KeywordsInsert([In] int Index, [In, MarshalAs(UnmanagedType.BStr)] string Keyword);
        /// <summary>
        /// The supplemental category list follows the same pattern as FFO_Keywords: getter and
        /// setter share DispId 0x79, with list-editing members after them.
        /// </summary>
        [DispId(0x79), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_FFO_SuppCat([In] int Index);
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(0x79)]
        public virtual extern void set_FFO_SuppCat([In] int Index, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x7b)]
        public virtual extern int FFO_SuppCatAdd([In, MarshalAs(UnmanagedType.BStr)] string Cat);
        [DispId(0x7c)]
        public virtual extern void FFO_SuppCatDelete([In] int Index);
        [DispId(0x7d)]
        public virtual extern void FFO_SuppCatClear();
        [DispId(0x7e)]
        public virtual extern void FFO_SuppCatInsert([In] int Index, [In, MarshalAs(UnmanagedType.BStr)] string Cat);
        [DispId(0x7f)]
        public virtual extern void FFO_Clear();
        [DispId(0x80)]
        public virtual extern void FFO_Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(0x81)]
        public virtual extern void FFO_Load([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(0x83)]
        public virtual extern void PrintImage();
        /// <summary>
        /// The window handle is passed as a 32-bit int, so a managed IntPtr handle has to be
        /// converted before the call.
        /// </summary>
        [DispId(0x90)]
        public virtual extern void CaptureWindow([In] int HWnd);
        [DispId(0x91)]
        public virtual extern void CaptureScreen();
        /// <summary>
        /// The URL, file name and form field name are each marshaled as BSTRs. FileType selects the
        /// graphics format, and the bool result comes from the native side.
        /// </summary>
        [DispId(0x99)]
        public virtual extern bool PostImage([In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string FormVarName, [In] TxGraphicsFormat FileType);
        [DispId(0x9a)]
        public virtual extern void AddFormVar([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// The three Exif getters have distinct DispIds and no setters, unlike the keyword
        /// accessors. Each is therefore a separate read-only indexed property: a value by position,
        /// a value by name, and the name at a position.
        /// </summary>
        [DispId(0x9b), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_ExifValueByIndex([In] int Index);
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(0x9c)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_ExifValueByName([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(0x9d)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_ExifName([In] int Index);
        [DispId(0x9e)]
        public virtual extern void ExifClear();
        [DispId(0xa3)]
        public virtual extern void PointAdd([In] int X, [In] int Y);
        [DispId(0xa4)]
        public virtual extern void Polygon();
        /// <summary>
        /// TextWidth and TextHeight take the string to measure as their index argument and return
        /// an int. No setter is declared for either, so both are read-only.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(0xa5)]
        public virtual extern int get_TextWidth([In, MarshalAs(UnmanagedType.BStr)] string TextString);
        [DispId(0xa6), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        public virtual extern int get_TextHeight([In, MarshalAs(UnmanagedType.BStr)] string TextString);
        [DispId(0xa9)]
        public virtual extern bool AutoScale();
        /// <summary>
        /// The index argument is a file name, so this count concerns a file rather than the image
        /// currently loaded.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(0xab)]
        public virtual extern int get_ImageCount([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(0xae)]
        public virtual extern void OverwriteMetaData([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(0xaf)]
        public virtual extern void Acquire();
        [DispId(0xb1), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_TwainDeviceName([In] int Index);
        [DispId(180)]
        public virtual extern void SelectTwainDevice();
        /// <summary>
        /// The TWAIN capability queries are read-only indexed properties keyed by an enum value,
        /// each returning a bool from the native side.
        /// </summary>
        [DispId(0xb7), TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        public virtual extern bool get_TwainUnitsAllowed([In] TxTwainUnits UnitType);
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable), DispId(0xb9)]
        public virtual extern bool get_TwainPixelTypeAllowed([In] TxPixelType PixType);
        /// <summary>
        /// The layout takes doubles, unlike the integer pixel coordinates used by the drawing and
        /// selection members.
        /// </summary>
        [DispId(0xcf)]
        public virtual extern void SetTwainLayout([In] double Left, [In] double Right, [In] double Top, [In] double Bottom);
        /// <summary>
        /// The event accessors are extern too. Adding or removing a handler is routed through
        /// IImageBoxEvents_Event to the event source named on the class, and handlers run when the
        /// control raises the event.
        /// </summary>
        public virtual extern event IImageBoxEvents_OnMouseMoveEventHandler OnMouseMove;
        public virtual extern event IImageBoxEvents_OnMouseUpEventHandler OnMouseUp;
        public virtual extern event IImageBoxEvents_OnMouseDownEventHandler OnMouseDown;
        public virtual extern event IImageBoxEvents_OnClickEventHandler OnClick;
        public virtual extern event IImageBoxEvents_OnDblClickEventHandler OnDblClick;
        public virtual extern event IImageBoxEvents_OnScrollEventHandler OnScroll;
        /// <summary>
        /// OnAcquire and OnAcquireCancel are the only events here not tied to mouse, click or
        /// scroll input.
        /// </summary>
        public virtual extern event IImageBoxEvents_OnAcquireEventHandler OnAcquire;
        public virtual extern event IImageBoxEvents_OnAcquireCancelEventHandler OnAcquireCancel;
    }
}
