/*
 * Declares the managed side of a COM barcode control. BarcodeScanXClass is a ComImport class: it
 * has no managed bodies, and the runtime forwards each extern member to the COM object registered
 * under its Guid. _DBarcodeScanXEvents_SinkHelper implements the control's event interface. When
 * the COM side raises an event, it calls the matching sink method, which invokes the delegate held
 * in the matching public field, or does nothing when that field is null. The sink only clears
 * those fields in its constructor, so subscribers must be stored into them from outside.
 */
namespace BARCODESCANXLib {
    /// <summary>
    /// ClassInterfaceType.None generates no class interface, so COM sees this object only through
    /// _DBarcodeScanXEvents. FHidden marks the type as one that type library browsers should not
    /// display.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _DBarcodeScanXEvents_SinkHelper : _DBarcodeScanXEvents {
        
        /// <summary>
        /// Each delegate field may hold a multicast delegate. When the event fires, every combined
        /// handler runs in the order it was combined, and a null field means the event is dropped.
        /// </summary>
        public _DBarcodeScanXEvents_DecodedEventHandler m_DecodedDelegate;
        
        public _DBarcodeScanXEvents_ClickEventHandler m_ClickDelegate;
        
        public _DBarcodeScanXEvents_DblClickEventHandler m_DblClickDelegate;
        
        public _DBarcodeScanXEvents_KeyDownEventHandler m_KeyDownDelegate;
        
        public _DBarcodeScanXEvents_KeyPressEventHandler m_KeyPressDelegate;
        
        public _DBarcodeScanXEvents_KeyUpEventHandler m_KeyUpDelegate;
        
        public _DBarcodeScanXEvents_MouseDownEventHandler m_MouseDownDelegate;
        
        public _DBarcodeScanXEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        
        public _DBarcodeScanXEvents_MouseUpEventHandler m_MouseUpDelegate;
        
        public _DBarcodeScanXEvents_PaintEventHandler m_PaintDelegate;
        
        /// <summary>
        /// Public so code outside this class can store and read it. The constructor starts it at
        /// zero.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Passes all six arguments on unchanged. No exception from the handler is caught here, so
        /// any exception leaves through this call to whoever raised the event.
        /// </summary>
        public void Decoded(int BarcodeType, string BarcodeData, int X, int Y, int W, int H) {
            if ((this.m_DecodedDelegate != null)) {
                this.m_DecodedDelegate(BarcodeType, BarcodeData, X, Y, W, H);
                return;
            }
        }
        
        /// <summary>
        /// Forwards with no arguments. It returns silently when no handler is stored.
        /// </summary>
        public void Click() {
            if ((this.m_ClickDelegate != null)) {
                this.m_ClickDelegate();
                return;
            }
        }
        
        public void DblClick() {
            if ((this.m_DblClickDelegate != null)) {
                this.m_DblClickDelegate();
                return;
            }
        }
        
        /// <summary>
        /// KeyCode is passed by ref, so a handler that assigns to it changes the value the caller
        /// sees after return. For example, setting KeyCode to 0 hands 0 back. Shift is passed by
        /// value, so changes to it are not returned.
        /// </summary>
        public void KeyDown(ref short KeyCode, short Shift) {
            if ((this.m_KeyDownDelegate != null)) {
                this.m_KeyDownDelegate(ref KeyCode, Shift);
                return;
            }
        }
        
        /// <summary>
        /// KeyAscii is by ref in the same way, so a handler can replace the value before it goes
        /// back to the caller.
        /// </summary>
        public void KeyPress(ref short KeyAscii) {
            if ((this.m_KeyPressDelegate != null)) {
                this.m_KeyPressDelegate(ref KeyAscii);
                return;
            }
        }
        
        /// <summary>
        /// Same ref handling as KeyDown: only KeyCode can be changed for the caller, and Shift
        /// cannot.
        /// </summary>
        public void KeyUp(ref short KeyCode, short Shift) {
            if ((this.m_KeyUpDelegate != null)) {
                this.m_KeyUpDelegate(ref KeyCode, Shift);
                return;
            }
        }
        
        /// <summary>
        /// The three mouse methods share one signature and forward all four values by value.
        /// Nothing a handler does to them reaches the caller.
        /// </summary>
        public void MouseDown(short Button, short Shift, int X, int Y) {
            if ((this.m_MouseDownDelegate != null)) {
                this.m_MouseDownDelegate(Button, Shift, X, Y);
                return;
            }
        }
        
        public void MouseMove(short Button, short Shift, int X, int Y) {
            if ((this.m_MouseMoveDelegate != null)) {
                this.m_MouseMoveDelegate(Button, Shift, X, Y);
                return;
            }
        }
        
        public void MouseUp(short Button, short Shift, int X, int Y) {
            if ((this.m_MouseUpDelegate != null)) {
                this.m_MouseUpDelegate(Button, Shift, X, Y);
                return;
            }
        }
        
        /// <summary>
        /// The int is forwarded as is, with no conversion or validation.
        /// </summary>
        public void Paint(int hDC) {
            if ((this.m_PaintDelegate != null)) {
                this.m_PaintDelegate(hDC);
                return;
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create a sink. The assignments repeat the
        /// CLR defaults of zero and null, leaving every event unsubscribed until a delegate field
        /// is set.
        /// </summary>
        internal _DBarcodeScanXEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_DecodedDelegate = null;
            this.m_ClickDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_PaintDelegate = null;
        }
    }
    
    /// <summary>
    /// ComImport means constructing this class activates the COM object with this Guid as its
    /// CLSID. ComSourceInterfaces names the event source interface as a double-null-terminated
    /// list. Every member below is an extern that the runtime dispatches to that object.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("BARCODESCANXLib._DBarcodeScanXEvents\0\0")]
    [System.Runtime.InteropServices.GuidAttribute("1FD9C2BA-2685-4B8C-A372-79283F933E51")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(38)]
    public class BarcodeScanXClass : _DBarcodeScanX, BarcodeScanX, _DBarcodeScanXEvents_Event {
        /// <summary>
        /// Both the file name and the result are marshalled as BSTRs. DispId 1 is the identifier
        /// late-bound IDispatch callers use for this member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ScanImage([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename);
        
        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX identifier that COM controls use for their
        /// about dialog.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        public virtual extern void AboutBox();
        
        /// <summary>
        /// The int is passed straight to the COM object. Any range checking happens there, not in
        /// managed code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern void Rotate(int Angle);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void Invert();
        
        /// <summary>
        /// Returns a plain int, so no return marshalling attribute is needed, unlike the
        /// string-returning members.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern int ImageWidth();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern int ImageHeight();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void Mirror();
        
        /// <summary>
        /// Crop and SetArea have identical four-int signatures. Only their DispIds, 7 and 8, tell
        /// late-bound callers which one is meant.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void Crop(int Left, int Top, int Width, int Height);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void SetArea(int Left, int Top, int Width, int Height);
        
        /// <summary>
        /// Takes no arguments and returns its result as a BSTR converted to a managed string, the
        /// same way as ScanImage.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string Scan();
        
        /// <summary>
        /// The file name goes in as a BSTR, but the result comes back as an int rather than a
        /// string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern int Load([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename);
        
        /// <summary>
        /// Both accessors are extern calls to the COM object. ComAliasName records that the type
        /// library names this type stdole.StdPicture.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.StdPicture")]
        public virtual extern stdole.StdPicture Picture {
            // The getter and the setter are marshalled separately, each under DispId 11.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern void Denoise();
        
        /// <summary>
        /// All five values, including Clr, are plain ints passed through without conversion.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        public virtual extern void DrawRect(int X, int Y, int W, int H, int Clr);
        
        /// <summary>
        /// Str and FontName are each marshalled as BSTRs, while the position, size and colour go as
        /// plain ints.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void DrawString([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Str, int X, int Y, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FontName, int FontSize, int Clr);
        
        /// <summary>
        /// Level is passed unchanged to the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern void Threshold(int Level);
        
        /// <summary>
        /// Has the same shape as Scan, with a BSTR result and no arguments, but is reached through
        /// its own DispId, 16.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ScanQRCode();
        
        /// <summary>
        /// Also returns a BSTR with no arguments, under DispId 17, which is the last member of the
        /// class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ScanPDF417();
    }
}
