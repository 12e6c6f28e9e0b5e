namespace AxBARCODESCANXLib {
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;


    /// <summary>
    /// <para>Represents an ActiveX control. This class is the control wrapper for the 
    ///       underlying ActiveX control and its COM component.</para>
    /// <para>Use an instance of the control wrapper as a surrogate for the actual ActiveX control and object. The wrapper provides the Windows Forms ActiveX 
    ///       host processing to ensure the proper ActiveX behavior. For example, it ensures 
    ///       that the control behaves properly when using a Windows Forms ContainerControl 
    ///       as a container.</para>
    /// </summary>
    [AxHost.ClsidAttribute(@"{1fd9c2ba-2685-4b8c-a372-79283f933e51}")]
    [DesignTimeVisibleAttribute(true)]
    [DefaultEvent(@"Decoded")]
    public partial class AxBarcodeScanX : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Null until AttachInterfaces has run. Every public member checks it first, so nothing
        /// reaches the control before it is attached.
        /// </summary>
        private BARCODESCANXLib._DBarcodeScanX ocx;
        
        /// <summary>
        /// Holds the object that receives the control's events and forwards them to the RaiseOn
        /// methods. The field keeps it reachable for as long as the connection is open.
        /// </summary>
        private AxBarcodeScanXEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Kept so that DetachSink can disconnect the same connection point that CreateSink opened.
        /// </summary>
        private ConnectionPointCookie cookie;
        
        private _DBarcodeScanXEvents_DecodedEventHandler decodedHandler;
        
        private System.EventHandler clickEventHandler;
        
        private System.EventHandler dblClickHandler;
        
        private _DBarcodeScanXEvents_KeyDownEventHandler keyDownEventHandler;
        
        private _DBarcodeScanXEvents_KeyPressEventHandler keyPressEventHandler;
        
        private _DBarcodeScanXEvents_KeyUpEventHandler keyUpEventHandler;
        
        private _DBarcodeScanXEvents_MouseDownEventHandler mouseDownEventHandler;
        
        private _DBarcodeScanXEvents_MouseMoveEventHandler mouseMoveEventHandler;
        
        private _DBarcodeScanXEvents_MouseUpEventHandler mouseUpEventHandler;
        
        private _DBarcodeScanXEvents_PaintEventHandler paintEventHandler;
        
        /// <summary>
        /// The GUID passed to the base class must match the ClsidAttribute on the class, because
        /// both name the same COM control.
        /// </summary>
        public AxBarcodeScanX() : 
                base("1fd9c2ba-2685-4b8c-a372-79283f933e51") {
            // Wires the designer's About command to AboutBox. That call throws if the control is
            // not yet attached.
            this.SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// This property is hidden from designer serialization, so an image set at design time is
        /// not written into the form's generated code.
        /// </summary>
        [DispId(11)]
        [ComAliasNameAttribute("stdole.StdPicture")]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Image Picture {
            get {
                if ((ocx == null)) {
                    throw new InvalidActiveXStateException("Picture", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The control hands back a COM picture, and GetPictureFromIPicture converts it to
                // a System.Drawing.Image on every get. Each read therefore yields a converted image
                // rather than a cached field.
                return GetPictureFromIPicture(ocx.Picture);
            }
            set {
                if ((ocx == null)) {
                    throw new InvalidActiveXStateException("Picture", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Converts the Image to a COM picture before it is handed to the control. The
                // getter converts in the other direction.
                ocx.Picture = ((stdole.StdPicture)(GetIPictureFromPicture(value)));
            }
        }

        /// <summary>
        ///This event occurs when a barcode is decoded
        /// </summary>
        public event _DBarcodeScanXEvents_DecodedEventHandler Decoded {
            // The add and remove accessors lock on this instance. Subscribing from several threads
            // therefore cannot lose a handler when the delegate is combined.
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.decodedHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.decodedHandler -= value;
            }
        }
        
        /// <summary>
        ///This event occurs when the control is clicked
        /// </summary>
        public event System.EventHandler ClickEvent {
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.clickEventHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.clickEventHandler -= value;
            }
        }
        
        /// <summary>
        ///This event occurs when the control is double clicked
        /// </summary>
        public event System.EventHandler DblClick {
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.dblClickHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.dblClickHandler -= value;
            }
        }
        
        /// <summary>
        ///This event occurs when a key is pressed
        /// </summary>
        public event _DBarcodeScanXEvents_KeyDownEventHandler KeyDownEvent {
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.keyDownEventHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.keyDownEventHandler -= value;
            }
        }
        
        /// <summary>
        ///This event occurs when a key is pressed
        /// </summary>
        public event _DBarcodeScanXEvents_KeyPressEventHandler KeyPressEvent {
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.keyPressEventHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.keyPressEventHandler -= value;
            }
        }
        
        /// <summary>
        ///This event occurs when a key is released
        /// </summary>
        public event _DBarcodeScanXEvents_KeyUpEventHandler KeyUpEvent {
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.keyUpEventHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.keyUpEventHandler -= value;
            }
        }
        
        /// <summary>
        ///This event occurs when a mouse button is pushed
        /// </summary>
        public event _DBarcodeScanXEvents_MouseDownEventHandler MouseDownEvent {
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.mouseDownEventHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.mouseDownEventHandler -= value;
            }
        }
        
        /// <summary>
        ///This event occurs when the mouse moves
        /// </summary>
        public event _DBarcodeScanXEvents_MouseMoveEventHandler MouseMoveEvent {
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.mouseMoveEventHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.mouseMoveEventHandler -= value;
            }
        }
        
        /// <summary>
        ///This event occurs when a mouse button is released
        /// </summary>
        public event _DBarcodeScanXEvents_MouseUpEventHandler MouseUpEvent {
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.mouseUpEventHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.mouseUpEventHandler -= value;
            }
        }
        
        /// <summary>
        ///This event occurs when the control is painting
        /// </summary>
        public event _DBarcodeScanXEvents_PaintEventHandler PaintEvent {
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            add {
                this.paintEventHandler += value;
            }
            [MethodImplAttribute(MethodImplOptions.Synchronized)]
            remove {
                this.paintEventHandler -= value;
            }
        }

        /// <summary>
        ///Scan Image
        /// </summary>
        public virtual string ScanImage(string filename) {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("ScanImage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The result string comes straight from the control. Its format, and the value when
            // nothing is found, are set by the control.
            return ocx.ScanImage(filename);
        }
        
        /// <summary>
        ///About Box
        /// </summary>
        public virtual void AboutBox() {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }
        
        /// <summary>
        ///Rotates the image
        /// </summary>
        public virtual void Rotate(int angle) {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("Rotate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // angle is passed through without validation.
            ocx.Rotate(angle);
        }
        
        /// <summary>
        ///Inverts an image
        /// </summary>
        public virtual void Invert() {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("Invert", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Invert();
        }
        
        /// <summary>
        ///Returns the image width
        /// </summary>
        public virtual int ImageWidth() {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("ImageWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ImageWidth();
        }
        
        /// <summary>
        ///Returns the image height
        /// </summary>
        public virtual int ImageHeight() {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("ImageHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ImageHeight();
        }
        
        /// <summary>
        ///Mirrors the image
        /// </summary>
        public virtual void Mirror() {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("Mirror", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Mirror();
        }
        
        /// <summary>
        ///Crops a region from an image
        /// </summary>
        public virtual void Crop(int left, int top, int width, int height) {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("Crop", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Changes the loaded image itself. ImageWidth and ImageHeight report the cropped size
            // afterwards.
            ocx.Crop(left, top, width, height);
        }
        
        /// <summary>
        ///Sets decoding area
        /// </summary>
        public virtual void SetArea(int left, int top, int width, int height) {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("SetArea", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Limits later scans to this rectangle, given in image pixels. It does not change the
            // image itself, unlike Crop.
            ocx.SetArea(left, top, width, height);
        }
        
        /// <summary>
        ///Scans the image and reports results
        /// </summary>
        public virtual string Scan() {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("Scan", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Scans the image that is currently loaded, which may already have been changed by
            // Rotate, Crop, Threshold and the other edits. The order of the edit calls therefore
            // affects what is decoded.
            return ocx.Scan();
        }
        
        /// <summary>
        ///Loads image from file
        /// </summary>
        public virtual int Load(string filename) {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("Load", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's own status code and does not throw on a failed load. Check the
            // value before scanning.
            return ocx.Load(filename);
        }
        
        /// <summary>
        ///Removes noise from the image
        /// </summary>
        public virtual void Denoise() {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("Denoise", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Denoise();
        }
        
        /// <summary>
        ///Draws a rectangle over image
        /// </summary>
        public virtual void DrawRect(int x, int y, int w, int h, int clr) {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("DrawRect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // clr is passed as a plain int. Its colour layout is defined by the control.
            ocx.DrawRect(x, y, w, h, clr);
        }
        
        /// <summary>
        ///Draws a string over image
        /// </summary>
        public virtual void DrawString(string str, int x, int y, string fontName, int fontSize, int clr) {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("DrawString", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // fontName and fontSize are passed through as given. The control decides what happens
            // with an unknown font.
            ocx.DrawString(str, x, y, fontName, fontSize, clr);
        }

        /// <summary>
        ///Thresholds an image
        /// </summary>
        public virtual void Threshold(int level) {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("Threshold", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // level is passed through without a range check.
            ocx.Threshold(level);
        }
        
        /// <summary>
        ///Scans the image for QRCode
        /// </summary>
        public virtual string ScanQRCode() {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("ScanQRCode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ScanQRCode();
        }
        
        /// <summary>
        ///Scans the image for PDF417 code
        /// </summary>
        public virtual string ScanPDF417() {
            if ((ocx == null)) {
                throw new InvalidActiveXStateException("ScanPDF417", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ScanPDF417();
        }
        
        /// <summary>
        ///Create the event multicaster
        /// </summary>
        protected override void CreateSink() {
            #pragma warning disable 0168
            try {
                // The multicaster is created before the connection point so that the cookie has an
                // object to route the control's events to. Reversing the two lines would pass a
                // null sink.
                this.eventMulticaster = new AxBarcodeScanXEventMulticaster(this);
                // The cookie ties the multicaster to the control's event interface. If the
                // connection fails, the error is dropped and the form still loads, but none of the
                // events below is ever raised.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(BARCODESCANXLib._DBarcodeScanXEvents));
            }
            catch (System.Exception ex) {
            }
            #pragma warning restore 0168
        }
        
        /// <summary>
        ///Detaches the event multicaster
        /// </summary>
        protected override void DetachSink() {
            #pragma warning disable 0168
            try {
                // If CreateSink failed before the cookie was assigned, cookie is null here. The
                // resulting exception is swallowed along with any disconnect failure, so detaching
                // never throws.
                this.cookie.Disconnect();
            }
            catch (System.Exception ex) {
            }
            #pragma warning restore 0168
        }
        
        /// <summary>
        ///Handles the attaching of the interace implementations
        /// </summary>
        protected override void AttachInterfaces() {
            #pragma warning disable 0168
            try {
                // If the cast or GetOcx throws, the exception is dropped here and ocx stays null,
                // so every property and method below then throws InvalidActiveXStateException
                // instead of calling into the control.
                this.ocx = ((BARCODESCANXLib._DBarcodeScanX)(this.GetOcx()));
            }
            catch (System.Exception ex) {
            }
            #pragma warning restore 0168
        }

        /// <summary>
        /// Reads the field in the check and again in the call. A handler removed between those two
        /// steps on another thread can leave it null at the call.
        /// </summary>
        internal void RaiseOnDecoded(object sender, _DBarcodeScanXEvents_DecodedEvent e) {
            // With no subscribers the event is dropped silently, and the control still completes
            // its own work.
            if ((this.decodedHandler != null)) {
                this.decodedHandler(sender, e);
            }
        }
        
        /// <summary>
        /// The COM click is exposed as ClickEvent rather than Click, which keeps it apart from the
        /// Control.Click event that the base class already has. The same applies to the Key, Mouse
        /// and Paint events.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, System.EventArgs e) {
            if ((this.clickEventHandler != null)) {
                this.clickEventHandler(sender, e);
            }
        }
        
        internal void RaiseOnDblClick(object sender, System.EventArgs e) {
            if ((this.dblClickHandler != null)) {
                this.dblClickHandler(sender, e);
            }
        }
        
        internal void RaiseOnKeyDownEvent(object sender, _DBarcodeScanXEvents_KeyDownEvent e) {
            if ((this.keyDownEventHandler != null)) {
                this.keyDownEventHandler(sender, e);
            }
        }
        
        internal void RaiseOnKeyPressEvent(object sender, _DBarcodeScanXEvents_KeyPressEvent e) {
            if ((this.keyPressEventHandler != null)) {
                this.keyPressEventHandler(sender, e);
            }
        }
        
        internal void RaiseOnKeyUpEvent(object sender, _DBarcodeScanXEvents_KeyUpEvent e) {
            if ((this.keyUpEventHandler != null)) {
                this.keyUpEventHandler(sender, e);
            }
        }
        
        internal void RaiseOnMouseDownEvent(object sender, _DBarcodeScanXEvents_MouseDownEvent e) {
            if ((this.mouseDownEventHandler != null)) {
                this.mouseDownEventHandler(sender, e);
            }
        }
        
        internal void RaiseOnMouseMoveEvent(object sender, _DBarcodeScanXEvents_MouseMoveEvent e) {
            if ((this.mouseMoveEventHandler != null)) {
                this.mouseMoveEventHandler(sender, e);
            }
        }
        
        internal void RaiseOnMouseUpEvent(object sender, _DBarcodeScanXEvents_MouseUpEvent e) {
            if ((this.mouseUpEventHandler != null)) {
                this.mouseUpEventHandler(sender, e);
            }
        }
        
        internal void RaiseOnPaintEvent(object sender, _DBarcodeScanXEvents_PaintEvent e) {
            if ((this.paintEventHandler != null)) {
                this.paintEventHandler(sender, e);
            }
        }
    }
}
namespace AxBARCODESCANXLib {
    using System;
    
    
    /// <summary>
    ///_DBarcodeScanXEvents_DecodedEvent
    /// </summary>
    public class _DBarcodeScanXEvents_DecodedEvent {
        
        /// <summary>
        /// The code type is a number defined by the control. x, y, w and h give the bounding box of
        /// the decoded code.
        /// </summary>
        public int barcodeType;
        
        public string barcodeData;
        
        /// <summary>
        /// The position is given in image coordinates as reported by the control.
        /// </summary>
        public int x;
        
        public int y;
        
        public int w;
        
        public int h;
        
        public _DBarcodeScanXEvents_DecodedEvent(int barcodeType, string barcodeData, int x, int y, int w, int h) {
            this.barcodeType = barcodeType;
            this.barcodeData = barcodeData;
            this.x = x;
            this.y = y;
            this.w = w;
            this.h = h;
        }
    }
    
    /// <summary>
    ///_DBarcodeScanXEvents_KeyDownEvent
    /// </summary>
    public class _DBarcodeScanXEvents_KeyDownEvent {
        
        /// <summary>
        /// shift holds the modifier-key state as a bit set reported by the control, as in the
        /// classic ActiveX key events.
        /// </summary>
        public short keyCode;
        
        public short shift;
        
        public _DBarcodeScanXEvents_KeyDownEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    /// <summary>
    ///_DBarcodeScanXEvents_KeyPressEvent
    /// </summary>
    public class _DBarcodeScanXEvents_KeyPressEvent {
        
        /// <summary>
        /// keyAscii is a 16-bit character code. A handler may change or zero it, and the control
        /// sees the new value once the event returns.
        /// </summary>
        public short keyAscii;
        
        public _DBarcodeScanXEvents_KeyPressEvent(short keyAscii) {
            this.keyAscii = keyAscii;
        }
    }
    
    /// <summary>
    ///_DBarcodeScanXEvents_KeyUpEvent
    /// </summary>
    public class _DBarcodeScanXEvents_KeyUpEvent {
        
        public short keyCode;
        
        public short shift;
        
        public _DBarcodeScanXEvents_KeyUpEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    /// <summary>
    ///_DBarcodeScanXEvents_MouseDownEvent
    /// </summary>
    public class _DBarcodeScanXEvents_MouseDownEvent {
        
        /// <summary>
        /// button and shift are bit sets reported by the control. x and y are in the control's own
        /// units.
        /// </summary>
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        public _DBarcodeScanXEvents_MouseDownEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    ///_DBarcodeScanXEvents_MouseMoveEvent
    /// </summary>
    public class _DBarcodeScanXEvents_MouseMoveEvent {
        
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        public _DBarcodeScanXEvents_MouseMoveEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    ///_DBarcodeScanXEvents_MouseUpEvent
    /// </summary>
    public class _DBarcodeScanXEvents_MouseUpEvent {
        
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        public _DBarcodeScanXEvents_MouseUpEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    ///_DBarcodeScanXEvents_PaintEvent
    /// </summary>
    public class _DBarcodeScanXEvents_PaintEvent {
        
        /// <summary>
        /// hDC is a device-context handle stored in an int. Use it only during the handler, because
        /// it belongs to the control's paint cycle.
        /// </summary>
        public int hDC;
        
        public _DBarcodeScanXEvents_PaintEvent(int hDC) {
            this.hDC = hDC;
        }
    }
    
    /// <summary>
    ///Represents the method that will handle the Decoded event of an AxBarcodeScanX.
    /// </summary>
    /// <param name="sender">The source of the event.</param><param name="e">A _DBarcodeScanXEvents_DecodedEvent that contains the event data.</param>
    public delegate void _DBarcodeScanXEvents_DecodedEventHandler(object sender, _DBarcodeScanXEvents_DecodedEvent e);
    
    /// <summary>
    ///Represents the method that will handle the KeyDownEvent event of an AxBarcodeScanX.
    /// </summary>
    /// <param name="sender">The source of the event.</param><param name="e">A _DBarcodeScanXEvents_KeyDownEvent that contains the event data.</param>
    public delegate void _DBarcodeScanXEvents_KeyDownEventHandler(object sender, _DBarcodeScanXEvents_KeyDownEvent e);
    
    /// <summary>
    ///Represents the method that will handle the KeyPressEvent event of an AxBarcodeScanX.
    /// </summary>
    /// <param name="sender">The source of the event.</param><param name="e">A _DBarcodeScanXEvents_KeyPressEvent that contains the event data.</param>
    public delegate void _DBarcodeScanXEvents_KeyPressEventHandler(object sender, _DBarcodeScanXEvents_KeyPressEvent e);
    
    /// <summary>
    ///Represents the method that will handle the KeyUpEvent event of an AxBarcodeScanX.
    /// </summary>
    /// <param name="sender">The source of the event.</param><param name="e">A _DBarcodeScanXEvents_KeyUpEvent that contains the event data.</param>
    public delegate void _DBarcodeScanXEvents_KeyUpEventHandler(object sender, _DBarcodeScanXEvents_KeyUpEvent e);
    
    /// <summary>
    ///Represents the method that will handle the MouseDownEvent event of an AxBarcodeScanX.
    /// </summary>
    /// <param name="sender">The source of the event.</param><param name="e">A _DBarcodeScanXEvents_MouseDownEvent that contains the event data.</param>
    public delegate void _DBarcodeScanXEvents_MouseDownEventHandler(object sender, _DBarcodeScanXEvents_MouseDownEvent e);
    
    /// <summary>
    ///Represents the method that will handle the MouseMoveEvent event of an AxBarcodeScanX.
    /// </summary>
    /// <param name="sender">The source of the event.</param><param name="e">A _DBarcodeScanXEvents_MouseMoveEvent that contains the event data.</param>
    public delegate void _DBarcodeScanXEvents_MouseMoveEventHandler(object sender, _DBarcodeScanXEvents_MouseMoveEvent e);
    
    /// <summary>
    ///Represents the method that will handle the MouseUpEvent event of an AxBarcodeScanX.
    /// </summary>
    /// <param name="sender">The source of the event.</param><param name="e">A _DBarcodeScanXEvents_MouseUpEvent that contains the event data.</param>
    public delegate void _DBarcodeScanXEvents_MouseUpEventHandler(object sender, _DBarcodeScanXEvents_MouseUpEvent e);
    
    /// <summary>
    ///Represents the method that will handle the PaintEvent event of an AxBarcodeScanX.
    /// </summary>
    /// <param name="sender">The source of the event.</param><param name="e">A _DBarcodeScanXEvents_PaintEvent that contains the event data.</param>
    public delegate void _DBarcodeScanXEvents_PaintEventHandler(object sender, _DBarcodeScanXEvents_PaintEvent e);
    
    /// <summary>
    /// The sink that the control's events reach. Each call is handed on to the wrapper's RaiseOn
    /// method with its event-args class; a key that a handler changes goes back to the control.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxBarcodeScanXEventMulticaster : BARCODESCANXLib._DBarcodeScanXEvents {
        
        private AxBarcodeScanX parent;
        
        public AxBarcodeScanXEventMulticaster(AxBarcodeScanX parent) {
            this.parent = parent;
        }
        
        public virtual void Decoded(int barcodeType, string barcodeData, int x, int y, int w, int h) {
            _DBarcodeScanXEvents_DecodedEvent decodedEvent = new _DBarcodeScanXEvents_DecodedEvent(barcodeType, barcodeData, x, y, w, h);
            this.parent.RaiseOnDecoded(this.parent, decodedEvent);
        }
        
        public virtual void Click() {
            this.parent.RaiseOnClickEvent(this.parent, EventArgs.Empty);
        }
        
        public virtual void DblClick() {
            this.parent.RaiseOnDblClick(this.parent, EventArgs.Empty);
        }
        
        public virtual void KeyDown(ref short keyCode, short shift) {
            _DBarcodeScanXEvents_KeyDownEvent keydownEvent = new _DBarcodeScanXEvents_KeyDownEvent(keyCode, shift);
            this.parent.RaiseOnKeyDownEvent(this.parent, keydownEvent);
            keyCode = keydownEvent.keyCode;
        }
        
        public virtual void KeyPress(ref short keyAscii) {
            _DBarcodeScanXEvents_KeyPressEvent keypressEvent = new _DBarcodeScanXEvents_KeyPressEvent(keyAscii);
            this.parent.RaiseOnKeyPressEvent(this.parent, keypressEvent);
            keyAscii = keypressEvent.keyAscii;
        }
        
        public virtual void KeyUp(ref short keyCode, short shift) {
            _DBarcodeScanXEvents_KeyUpEvent keyupEvent = new _DBarcodeScanXEvents_KeyUpEvent(keyCode, shift);
            this.parent.RaiseOnKeyUpEvent(this.parent, keyupEvent);
            keyCode = keyupEvent.keyCode;
        }
        
        public virtual void MouseDown(short button, short shift, int x, int y) {
            _DBarcodeScanXEvents_MouseDownEvent mousedownEvent = new _DBarcodeScanXEvents_MouseDownEvent(button, shift, x, y);
            this.parent.RaiseOnMouseDownEvent(this.parent, mousedownEvent);
        }
        
        public virtual void MouseMove(short button, short shift, int x, int y) {
            _DBarcodeScanXEvents_MouseMoveEvent mousemoveEvent = new _DBarcodeScanXEvents_MouseMoveEvent(button, shift, x, y);
            this.parent.RaiseOnMouseMoveEvent(this.parent, mousemoveEvent);
        }
        
        public virtual void MouseUp(short button, short shift, int x, int y) {
            _DBarcodeScanXEvents_MouseUpEvent mouseupEvent = new _DBarcodeScanXEvents_MouseUpEvent(button, shift, x, y);
            this.parent.RaiseOnMouseUpEvent(this.parent, mouseupEvent);
        }
        
        public virtual void Paint(int hDC) {
            _DBarcodeScanXEvents_PaintEvent paintEvent = new _DBarcodeScanXEvents_PaintEvent(hDC);
            this.parent.RaiseOnPaintEvent(this.parent, paintEvent);
        }
    }
}
