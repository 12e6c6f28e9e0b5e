/*
 * Declares the managed view of a COM barcode-scanning control. It has a dispatch interface for
 * loading, editing and decoding an image, and a second dispatch interface for the events the
 * control fires. A coclass interface joins them, and there is one delegate type per event
 * signature. Every call travels through IDispatch by DispId, so each DispId must match the
 * control's type library, whatever the declaration order. Most image operations take no image
 * argument, so whatever they act on is held inside the control object between calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace BARCODESCANXLib
{
    /// <summary>
    /// This GUID is also the one declared on the BarcodeScanX coclass interface, so requesting
    /// either one reaches the same dispatch interface; FHidden only keeps it out of type browsers.
    /// </summary>
    [ComImport]
    [Guid("52833A96-6391-436F-87AA-9F603260018E")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DBarcodeScanX
    {
        /// <summary>
        /// Takes a file path and returns its result as a BSTR marshaled to a .NET string; the
        /// format of that text is not defined by this declaration.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1)]
        string ScanImage([In][MarshalAs(UnmanagedType.BStr)] string Filename);

        /// <summary>
        /// DispId -552 is the standard OLE AboutBox dispatch id, so containers can invoke it
        /// without knowing this interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void Rotate([In] int Angle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Invert();

        /// <summary>
        /// Width and height are methods rather than properties, so callers must invoke them with
        /// parentheses.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        int ImageWidth();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        int ImageHeight();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        void Mirror();

        /// <summary>
        /// Crop and SetArea take the same four integers, a left and top corner plus a width and
        /// height rather than right and bottom edges.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        void Crop([In] int Left, [In] int Top, [In] int Width, [In] int Height);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        void SetArea([In] int Left, [In] int Top, [In] int Width, [In] int Height);

        /// <summary>
        /// Unlike ScanImage it takes no file name, so its input is whatever the control already
        /// holds through Load or Picture.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(9)]
        string Scan();

        /// <summary>
        /// Returns a plain int whose meaning is not defined by this declaration.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        int Load([In][MarshalAs(UnmanagedType.BStr)] string Filename);

        /// <summary>
        /// The loaded image as an OLE picture; the wrapper converts it to and from
        /// System.Drawing.Image.
        /// </summary>
        [DispId(11)]
        [ComAliasName("stdole.StdPicture")]
        stdole.StdPicture Picture
        {
            // Each accessor carries its own MethodImpl attributes because the get and set are
            // separate dispatch calls on DispId 11.
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
            set;
        }

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        void Denoise();

        /// <summary>
        /// Clr is a raw int colour value; its encoding is left to the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(13)]
        void DrawRect([In] int X, [In] int Y, [In] int W, [In] int H, [In] int Clr);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        void DrawString([In][MarshalAs(UnmanagedType.BStr)] string Str, [In] int X, [In] int Y, [In][MarshalAs(UnmanagedType.BStr)] string FontName, [In] int FontSize, [In] int Clr);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(15)]
        void Threshold([In] int Level);

        /// <summary>
        /// Like Scan, the QR and PDF417 variants read from the image the control already holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(16)]
        string ScanQRCode();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(17)]
        string ScanPDF417();
    }

    /// <summary>
    /// The control calls these members on a connected sink through IDispatch::Invoke, matching them
    /// only by DispId.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("9C4690DC-2868-49CD-94B1-061678B33F0C")]
    public interface _DBarcodeScanXEvents
    {
        /// <summary>
        /// Reports a numeric barcode type, its data, and an X, Y, W, H box. DispId 1 also appears
        /// on ScanImage, which causes no clash because the two belong to different interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Decoded([In] int BarcodeType, [In][MarshalAs(UnmanagedType.BStr)] string BarcodeData, [In] int X, [In] int Y, [In] int W, [In] int H);

        /// <summary>
        /// DispIds -600 to -607 are the standard OLE stock event ids for click, double-click, key
        /// and mouse events.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-600)]
        void Click();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-601)]
        void DblClick();

        /// <summary>
        /// KeyCode is passed by reference, so a handler can overwrite it and the new value goes
        /// back to the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-602)]
        void KeyDown(ref short KeyCode, [In] short Shift);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-603)]
        void KeyPress(ref short KeyAscii);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-604)]
        void KeyUp(ref short KeyCode, [In] short Shift);

        /// <summary>
        /// The ComAliasName only marks X and Y as pixel coordinates; they still marshal as plain
        /// ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-605)]
        void MouseDown([In] short Button, [In] short Shift, [In][ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [In][ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-606)]
        void MouseMove([In] short Button, [In] short Shift, [In][ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [In][ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-607)]
        void MouseUp([In] short Button, [In] short Shift, [In][ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [In][ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);

        /// <summary>
        /// The device context handle arrives as an int under custom DispId 2.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void Paint([In] int hDC);
    }

    /// <summary>
    /// The coclass interface: the control's methods together with its events.
    /// </summary>
    [ComImport]
    [Guid("52833A96-6391-436F-87AA-9F603260018E")]
    [CoClass(typeof(BarcodeScanXClass))]
    public interface BarcodeScanX : _DBarcodeScanX, _DBarcodeScanXEvents_Event
    {
    }

    /// <summary>
    /// The managed event interface of the coclass; the control wrapper subscribes through its own
    /// event sink instead, so no member is declared here.
    /// </summary>
    [ComVisible(false)]
    public interface _DBarcodeScanXEvents_Event
    {
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of any COM export; each one copies the
    /// parameters of the event with the same name.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_ClickEventHandler();

    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_DblClickEventHandler();

    /// <summary>
    /// BarcodeData keeps its BStr marshaling so the delegate matches the Decoded event exactly.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_DecodedEventHandler(int BarcodeType, [MarshalAs(UnmanagedType.BStr)] string BarcodeData, int X, int Y, int W, int H);

    /// <summary>
    /// The ref on KeyCode is kept here too, so a handler's change can reach the control.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_KeyDownEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_KeyPressEventHandler(ref short KeyAscii);

    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_KeyUpEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);

    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);

    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);

    /// <summary>
    /// Matches Paint, carrying the handle as an int.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DBarcodeScanXEvents_PaintEventHandler(int hDC);
}
