/*
 * Wraps the reply of each asynchronous web-service call for its completion handler. Every class
 * derives from AsyncCompletedEventArgs, passes the error, cancellation flag and user state to the
 * base, and keeps the reply's object array by reference in a private field. Classes with a typed
 * property read it in two steps: first RaiseExceptionIfNecessary, then a cast of one fixed slot.
 * The slot index and target type in each getter must therefore match how the array was packed.
 * Classes without a property expose only what the base class holds.
 */
namespace com_solvonixwww {
    /// <summary>
    /// DebuggerStepThrough makes the debugger step over these members rather than into them, and
    /// DesignerCategory("code") tells designer tools to treat the class as plain code. Every class
    /// below carries the same three attributes.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SessionListCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        /// <summary>
        /// Nothing checks this array when it is stored. A null array makes Result throw
        /// NullReferenceException and a short one throws IndexOutOfRangeException, both only after
        /// RaiseExceptionIfNecessary has let a successful call through.
        /// </summary>
        private object[] results;
        
        /// <summary>
        /// Only code in this assembly can construct it. The array reference is stored as given, so
        /// the slot layout is fixed by whoever builds the array.
        /// </summary>
        public SessionListCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Every read repeats the failure check and the cast, so reading Result twice on a failed
        /// call throws twice.
        /// </summary>
        public InternetSession[] Result {
            get {
                // RaiseExceptionIfNecessary must run before the results slot is read. A cancelled
                // call throws InvalidOperationException and a failed call throws
                // TargetInvocationException wrapping Error, so a caller never casts values from a
                // call that did not complete.
                this.RaiseExceptionIfNecessary();
                // Slot 0 holds the call's return value. A null reply passes through the cast as a
                // null array, so callers must check for null as well as for an empty array. A
                // value of another type throws InvalidCastException here, not at the call site.
                return ((InternetSession[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Reply of the Beta list call. It reads the same slot 0 with the same type as
    /// SessionListCompletedEventArgs, so a handler for either can treat the two results alike.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SessionListBetaCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        /// <summary>
        /// The three base arguments come back unchanged as Error, Cancelled and UserState, so a
        /// handler can use UserState to match this reply to the call that produced it.
        /// </summary>
        public SessionListBetaCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public InternetSession[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                // The cast checks the array's runtime type, not its items. An object[] whose items
                // are all InternetSession still throws InvalidCastException, while an array of a
                // type derived from InternetSession passes through array covariance.
                return ((InternetSession[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Unlike the session lists, slot 0 here is cast to internetSessionResult[], so its elements
    /// are internetSessionResult objects rather than InternetSession.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SessionResultsCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public SessionResultsCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public internetSessionResult[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((internetSessionResult[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Despite its name, Result here is typed InternetSession[], matching the session-list wrappers
    /// rather than the internetSessionResult[] of SessionResultsCompletedEventArgs.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class ResultsListCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public ResultsListCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public InternetSession[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((InternetSession[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Has no typed property, and the stored array is never read here, so a handler can learn only
    /// Error, Cancelled and UserState. Those base properties do not run RaiseExceptionIfNecessary,
    /// so reading Error on a failed call returns the exception instead of throwing it.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class ErrorTestCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public ErrorTestCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
    }

    /// <summary>
    /// Reads slot 0 as InternetSession[] exactly as SessionListCompletedEventArgs does. For an
    /// empty reply array, such as new object[0], Result throws IndexOutOfRangeException rather than
    /// returning an empty list.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class fullSessionListCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public fullSessionListCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public InternetSession[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((InternetSession[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Beta counterpart of fullSessionListCompletedEventArgs with the same slot and type, so the
    /// two getters must change together if that reply's layout changes.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class fullSessionListBetaCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public fullSessionListBetaCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public InternetSession[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((InternetSession[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// No property reads the reply, so whatever values its array holds stay in the private field,
    /// out of a handler's reach. Only the base class's Error, Cancelled and UserState are
    /// available.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class ServerTimeCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public ServerTimeCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
    }

    /// <summary>
    /// Only slot 1 is exposed, through Computer, and slot 0 has no property. With a one-element
    /// array, for example new object[] { x }, reading Computer passes the error check and then
    /// throws IndexOutOfRangeException.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class UserUpdateCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public UserUpdateCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public string Computer {
            get {
                this.RaiseExceptionIfNecessary();
                // Computer is read from slot 1, not slot 0, because the values are stored in the
                // order the proxy packed them. If that order changes, this index must change with
                // it, or the cast picks up the wrong value or throws.
                return ((string)(this.results[1]));
            }
        }
    }

    /// <summary>
    /// Computer reads index 2, so the array must hold at least three values. A two-element array
    /// makes the getter throw IndexOutOfRangeException, and slots 0 and 1 are not exposed.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class RowerUpdateCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public RowerUpdateCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public string Computer {
            get {
                this.RaiseExceptionIfNecessary();
                // This reply carries Computer in slot 2, so the layout differs from UserUpdate's
                // slot 1. Each wrapper's index has to match its own method's packing, and one
                // cannot be copied from another.
                return ((string)(this.results[2]));
            }
        }
    }

    /// <summary>
    /// Result reads slot 0 as a string. A null slot comes back as null, and any other type, such as
    /// a boxed number, throws InvalidCastException when Result is read.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class CallSessionServerCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public CallSessionServerCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public string Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((string)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Performs the same string read of slot 0 as CallSessionServerCompletedEventArgs. The getter
    /// returns the value as stored, with no check on its content.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class ServerURLCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public ServerURLCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public string Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((string)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Exposes nothing beyond the base class. A handler cannot get the reply's value from this
    /// class, only whether the call failed or was cancelled.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SessionServerUpCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public SessionServerUpCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
    }

    /// <summary>
    /// Slot 0 is cast to InternetBoat[], with the same runtime-type rule as the session arrays: the
    /// array itself, not just its items, must be of that type.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class BoatListCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public BoatListCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public InternetBoat[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((InternetBoat[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Like ErrorTestCompletedEventArgs, this class keeps the results array without reading it, so
    /// only the base class properties reach a handler.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class sessionStatusCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public sessionStatusCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
    }

    /// <summary>
    /// Also has no property. Error is the only way its handler can detect a failed call, since no
    /// getter here calls RaiseExceptionIfNecessary.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class StateCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public StateCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
    }

    /// <summary>
    /// Neither this class nor its Beta counterpart below has a property, so whatever the create
    /// call returned is not exposed to the handler.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class CreateQuickSessionCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public CreateQuickSessionCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
    }

    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class CreateQuickSessionBetaCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public CreateQuickSessionBetaCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
    }

    /// <summary>
    /// Result gives slot 0 as InternetRower[], the only wrapper here that returns InternetRower
    /// values. Its cast follows the same runtime-type rule as the InternetSession[] casts.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class rowerSearchCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public rowerSearchCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public InternetRower[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((InternetRower[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// The save reply puts the session in slot 1, so the array needs at least two values; new
    /// object[] { x } makes session throw IndexOutOfRangeException. Slot 0 has no property, and the
    /// property is named session, in lower case, unlike the Result properties elsewhere.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SessionSaveCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public SessionSaveCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public InternetSession session {
            get {
                this.RaiseExceptionIfNecessary();
                // The saved session comes back in slot 1 rather than slot 0. The cast yields null
                // if the reply held no session.
                return ((InternetSession)(this.results[1]));
            }
        }
    }

    /// <summary>
    /// Beta save reply, read through the same lower-case session property and slot 1.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SessionSaveBetaCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public SessionSaveBetaCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public InternetSession session {
            get {
                this.RaiseExceptionIfNecessary();
                // Same slot layout as SessionSaveCompletedEventArgs. Both must change together if
                // the save reply's value order changes.
                return ((InternetSession)(this.results[1]));
            }
        }
    }

    /// <summary>
    /// The cast is to a single InternetSession, so a derived session object passes. Any array in
    /// slot 0, even an InternetSession[], throws InvalidCastException.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SessionGetCompletedEventArgs : global::System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        public SessionGetCompletedEventArgs(object[] results, global::System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public InternetSession Result {
            get {
                this.RaiseExceptionIfNecessary();
                // This returns a single InternetSession, not an array, so a missing session shows
                // up as null rather than as an empty list.
                return ((InternetSession)(this.results[0]));
            }
        }
    }
}
