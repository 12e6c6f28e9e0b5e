// Stand-in for COM hosting. There is no COM here and Mono's AxHost cannot host an ActiveX
// control, so this part of AxBarcodeScanX creates the replacement control (BarcodeScanXControl)
// when the handle is made, hosts it as a child, and lets the wrapper's own AttachInterfaces,
// CreateSink, DetachSink and Picture run on it. Where Mono's AxHost only throws, the Control
// implementation is called directly.
namespace AxBARCODESCANXLib {
    using System;
    using System.Drawing;
    using System.Linq;
    using System.Reflection;
    using System.Reflection.Emit;
    using System.Windows.Forms;
    using BarcodeScanXStub;

    public partial class AxBarcodeScanX {

        private delegate bool MessageCall(Control control, ref Message msg);

        private static readonly Action<Control> controlCreateHandle = ControlMethod<Action<Control>>("CreateHandle");
        private static readonly Action<Control, EventArgs> controlOnHandleCreated = ControlMethod<Action<Control, EventArgs>>("OnHandleCreated");
        private static readonly Action<Control, EventArgs> controlOnLostFocus = ControlMethod<Action<Control, EventArgs>>("OnLostFocus");
        private static readonly Action<Control, bool> controlSetVisibleCore = ControlMethod<Action<Control, bool>>("SetVisibleCore");
        private static readonly Func<Control, char, bool> controlIsInputChar = ControlMethod<Func<Control, char, bool>>("IsInputChar");
        private static readonly Func<Control, char, bool> controlProcessMnemonic = ControlMethod<Func<Control, char, bool>>("ProcessMnemonic");
        private static readonly MessageCall controlPreProcessMessage = ControlMethod<MessageCall>("PreProcessMessage");

        private BarcodeScanXControl control;

        /// <summary>
        /// The hosted control, in place of the COM object that AxHost would have created.
        /// </summary>
        public new object GetOcx() {
            return this.control;
        }

        protected override void CreateHandle() {
            if (this.IsHandleCreated) {
                return;
            }
            if (this.control == null) {
                this.control = new BarcodeScanXControl();
                this.control.Dock = DockStyle.Fill;
                this.Controls.Add(this.control);
                this.AttachInterfaces();
                this.CreateSink();
            }
            controlCreateHandle(this);
        }

        protected override void Dispose(bool disposing) {
            if (disposing && this.control != null) {
                this.DetachSink();
            }
            base.Dispose(disposing);
        }

        protected override void OnHandleCreated(EventArgs e) {
            controlOnHandleCreated(this, e);
        }

        protected override void OnLostFocus(EventArgs e) {
            controlOnLostFocus(this, e);
        }

        protected override void SetVisibleCore(bool value) {
            controlSetVisibleCore(this, value);
        }

        protected override bool IsInputChar(char charCode) {
            return controlIsInputChar(this, charCode);
        }

        protected override bool ProcessMnemonic(char charCode) {
            return controlProcessMnemonic(this, charCode);
        }

        public override bool PreProcessMessage(ref Message msg) {
            return controlPreProcessMessage(this, ref msg);
        }

        protected static new object GetIPictureFromPicture(Image image) {
            return image == null ? null : new ImagePicture(image);
        }

        protected static new Image GetPictureFromIPicture(object picture) {
            return picture == null ? null : ((ImagePicture)picture).Image;
        }

        /// <summary>
        /// Ties the event sink to the hosted control, in place of a COM connection point.
        /// </summary>
        public new class ConnectionPointCookie {

            private readonly BarcodeScanXControl source;

            public ConnectionPointCookie(object source, object sink, Type eventInterface) {
                this.source = (BarcodeScanXControl)source;
                this.source.Advise((BARCODESCANXLib._DBarcodeScanXEvents)sink);
            }

            public void Disconnect() {
                this.source.Advise(null);
            }
        }

        /// <summary>
        /// A delegate that calls Control's own implementation of a method, past AxHost's override.
        /// </summary>
        private static T ControlMethod<T>(string name) where T : class {
            Type[] parameters = typeof(T).GetMethod("Invoke").GetParameters().Select(p => p.ParameterType).ToArray();
            MethodInfo target = typeof(Control).GetMethod(name, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, parameters.Skip(1).ToArray(), null);
            DynamicMethod method = new DynamicMethod("Control" + name, target.ReturnType, parameters, typeof(AxBarcodeScanX), true);
            ILGenerator il = method.GetILGenerator();
            for (short i = 0; i < parameters.Length; i++) {
                il.Emit(OpCodes.Ldarg, i);
            }
            il.Emit(OpCodes.Call, target);
            il.Emit(OpCodes.Ret);
            return method.CreateDelegate(typeof(T)) as T;
        }
    }
}
