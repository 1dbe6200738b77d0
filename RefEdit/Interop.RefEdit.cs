/*
 * Connects the RefEvents source interface of a COM object to .NET delegates, with one delegate per
 * event kind. The constructor keeps the connection point container it is given. The first add of
 * any event finds the matching connection point and starts a list of sink helpers. Each add wraps
 * its handler in a new helper, advises that helper and keeps the returned cookie, so the matching
 * remove can unadvise exactly that one. When the last helper of any kind is removed, or on
 * Dispose, the connection point is released and it and the list are both set to null, so a later
 * add starts over through Init. Every add, remove and Dispose holds the lock on the provider
 * instance.
 */
namespace RefEdit {
    using System.Runtime.InteropServices;
    using System;
    
    
    internal sealed partial class RefEvents_EventProvider : RefEvents_Event , System.IDisposable {
        
        /// <summary>
        /// Set by the constructor. It is read only by Init, each time a connection point has to be
        /// looked up again.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per added handler, in the order they were added. It is null until
        /// the first add, and null again after the last remove or Dispose. The remove methods
        /// search it front to back, and its count before a removal decides whether the connection
        /// point is released.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Also acts as the flag for whether setup has run. Each add calls Init when this is null,
        /// and remove and Dispose treat null as nothing connected.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Called only from the add methods, under the provider lock, when no connection point is
        /// held. If FindConnectionPoint throws, neither field is assigned and the exception leaves
        /// the add method through its finally, so the lock is still released.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            // The connection point is looked up by the IID of the RefEvents source interface.
            System.Guid riid = typeof(RefEvents).GUID;
            // The result is passed back through an out parameter.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            // A new list is made on every Init, so after a release a later add starts with an
            // empty list. This field and the connection point are set together here and cleared
            // together in the removes and Dispose.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribes one MouseUp handler. The lock on this instance keeps Init, Advise and the
        /// list append from interleaving with another add, remove or Dispose. Adding the same
        /// handler twice advises two helpers with two cookies, and each one needs its own remove.
        /// </summary>
        public void add_MouseUp(RefEvents_MouseUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // The first add of any event kind runs Init. So does the first add after the
                // provider has released its connection point.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // Each handler gets its own helper, so helpers and cookies map one to one and a
                // remove can unadvise exactly one subscription.
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                // Advise gives the helper to the COM source and returns the cookie for this
                // connection. If Advise throws, the helper is never stored, but the connection
                // point found by Init stays held.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                // Kept on the helper because Unadvise needs this same cookie later.
                helper.m_dwCookie = cookie;
                // Only this one delegate field is set here. remove_MouseUp finds the helper by
                // comparing this field.
                helper.m_MouseUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                // Runs even when Init or Advise throws, so a failed add never leaves the provider
                // locked.
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes at most one subscription: the first helper, searching front to back, whose
        /// MouseUp delegate equals the handler. A handler that was never added, or a call made
        /// before any add, changes nothing.
        /// </summary>
        public void remove_MouseUp(RefEvents_MouseUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // A null list gives a count of 0 and skips the search; this happens before the
                // first add or after a release. The count is taken before any removal, so it
                // includes the helper about to be removed.
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Delegate Equals compares target and method, so a new delegate built from
                        // the same instance method still matches. The null check keeps Equals from
                        // being called on an unset field.
                        if (((helper.m_MouseUpDelegate != null) 
                                    && helper.m_MouseUpDelegate.Equals(handler))) {
                            // The helper leaves the list before Unadvise runs, so the list no
                            // longer holds it even if Unadvise throws.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with helpers [MouseUp A, KeyDown B], count is 2, so after A
                            // is removed B stays advised and the connection point is kept. With
                            // only [MouseUp A], count is 1 and the else branch releases
                            // everything.
                            if ((count > 1)) {
                            }
                            else {
                                // Releases the runtime's reference only when the connection point
                                // is a COM wrapper; otherwise it is just dropped. Setting both
                                // fields to null makes the next add run Init again.
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Stops after the first match, so a handler added twice needs two
                            // removes.
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                // In finally so that a throwing Unadvise or ReleaseComObject does not leave the
                // lock held.
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same pattern as add_MouseUp, but the handler goes in the helper's MouseMove field.
        /// MouseMove handlers share the connection point and the list with every other event kind.
        /// </summary>
        public void add_MouseMove(RefEvents_MouseMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                // Three MouseMove handlers mean three helpers, three Advise calls and three
                // cookies in the list.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MouseMoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same search as remove_MouseUp, but it compares the helper's MouseMove field.
        /// </summary>
        public void remove_MouseMove(RefEvents_MouseMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_MouseMoveDelegate != null) 
                                    && helper.m_MouseMoveDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with [MouseMove A, MouseMove C, KeyUp D], removing C
                            // matches at index 1. The count of 3 is more than 1, so the list
                            // becomes [MouseMove A, KeyUp D] and the connection point stays.
                            if ((count > 1)) {
                            }
                            else {
                                // Reached only when the removed helper was the last one of any
                                // kind.
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Puts the handler in the MouseDown field. If no connection point is held yet, Init runs
        /// first under the same lock.
        /// </summary>
        public void add_MouseDown(RefEvents_MouseDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                // The cookie and the delegate are both set before the helper joins the list, so a
                // remove never finds a listed helper without its cookie.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MouseDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Compares the MouseDown field. A handler that was added only to another event leaves the
        /// list unchanged.
        /// </summary>
        public void remove_MouseDown(RefEvents_MouseDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_MouseDownDelegate != null) 
                                    && helper.m_MouseDownDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the size before RemoveAt. A count of 2 means one helper
                            // remains after the removal; a count of 1 means none remain.
                            if ((count > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes a KeyUp handler through its own helper and cookie, and creates the connection
        /// point on first use.
        /// </summary>
        public void add_KeyUp(RefEvents_KeyUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_KeyUpDelegate = handler;
                // Appended at the end, so among equal handlers the oldest is the one remove_KeyUp
                // finds first.
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Undoes one add_KeyUp for an equal handler. Calls made after the last match has been
        /// removed do nothing.
        /// </summary>
        public void remove_KeyUp(RefEvents_KeyUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If Dispose or a last removal has already set the list to null, count is 0 and
                // the method returns without touching the connection point.
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_KeyUpDelegate != null) 
                                    && helper.m_KeyUpDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                            }
                            else {
                                // Example: if KeyUp A was the only subscription, count is 1, the
                                // connection point is released and both fields become null.
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Puts the handler in the KeyPress field of a new helper advised on the shared connection
        /// point.
        /// </summary>
        public void add_KeyPress(RefEvents_KeyPressEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_KeyPressDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Finds the first helper whose KeyPress delegate equals the handler, unadvises its cookie
        /// and drops it from the list.
        /// </summary>
        public void remove_KeyPress(RefEvents_KeyPressEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_KeyPressDelegate != null) 
                                    && helper.m_KeyPressDelegate.Equals(handler))) {
                            // index is not advanced after RemoveAt because the loop exits at the
                            // break right after.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Any other helper, of any event kind, keeps the connection point
                            // alive.
                            if ((count > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as the other add methods, using the KeyDown field. The lock is taken on the
        /// provider itself, the same object that every other add, remove and Dispose locks.
        /// </summary>
        public void add_KeyDown(RefEvents_KeyDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_KeyDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Compares the KeyDown field and removes at most one helper.
        /// </summary>
        public void remove_KeyDown(RefEvents_KeyDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Example: with [KeyDown A, KeyDown A], remove_KeyDown(A) matches at index
                        // 0 and the list becomes [KeyDown A]. The second subscription stays
                        // advised.
                        if (((helper.m_KeyDownDelegate != null) 
                                    && helper.m_KeyDownDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Error handlers are subscribed like every other kind: one helper, one Advise and one
        /// cookie each.
        /// </summary>
        public void add_Error(RefEvents_ErrorEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ErrorDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Searches the Error field. When nothing matches, the loop ends at index equal to count
        /// and the list is unchanged.
        /// </summary>
        public void remove_Error(RefEvents_ErrorEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_ErrorDelegate != null) 
                                    && helper.m_ErrorDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                // Once the list is null, later removes of any kind see a count of
                                // 0 until an add calls Init again.
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Puts the handler in the DropButtonClick field. Init runs here if this is the first
        /// subscription since construction or since the last release.
        /// </summary>
        public void add_DropButtonClick(RefEvents_DropButtonClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DropButtonClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Compares the DropButtonClick field, unadvises the matching cookie, and releases the
        /// connection point when no helpers remain.
        /// </summary>
        public void remove_DropButtonClick(RefEvents_DropButtonClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_DropButtonClickDelegate != null) 
                                    && helper.m_DropButtonClickDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            // The cookie passed here is the one Advise returned in
                            // add_DropButtonClick for this same helper.
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes a DblClick handler with its own helper. The helper is added to the list only
        /// after Advise succeeds.
        /// </summary>
        public void add_DblClick(RefEvents_DblClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DblClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Compares the DblClick field; only the first equal handler found is removed.
        /// </summary>
        public void remove_DblClick(RefEvents_DblClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_DblClickDelegate != null) 
                                    && helper.m_DblClickDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Puts the handler in the Change field of a new advised helper.
        /// </summary>
        public void add_Change(RefEvents_ChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ChangeDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same search and release rule as the other removes, using the Change field.
        /// </summary>
        public void remove_Change(RefEvents_ChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_ChangeDelegate != null) 
                                    && helper.m_ChangeDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with [Change A, DblClick B, Change C], removing C passes
                            // index 0 and 1 and matches at 2. The count of 3 is more than 1, so
                            // two helpers stay.
                            if ((count > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Puts the handler in the BeforeDropOrPaste field of a new advised helper.
        /// </summary>
        public void add_BeforeDropOrPaste(RefEvents_BeforeDropOrPasteEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_BeforeDropOrPasteDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Compares the BeforeDropOrPaste field. A null handler never matches, since only non-null
        /// fields are compared and a delegate's Equals(null) is false.
        /// </summary>
        public void remove_BeforeDropOrPaste(RefEvents_BeforeDropOrPasteEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_BeforeDropOrPasteDelegate != null) 
                                    && helper.m_BeforeDropOrPasteDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Like every other add method, registers exactly one helper per call, this time in the
        /// BeforeDragOver field.
        /// </summary>
        public void add_BeforeDragOver(RefEvents_BeforeDragOverEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper helper = new RefEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_BeforeDragOverDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Compares the BeforeDragOver field. The lock is released in finally whatever the outcome.
        /// </summary>
        public void remove_BeforeDragOver(RefEvents_BeforeDragOverEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int count = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if ((0 < count)) {
                    do  {
                        RefEvents_SinkHelper helper = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_BeforeDragOverDelegate != null) 
                                    && helper.m_BeforeDragOverDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                            }
                            else {
                                // As in the other removes, the connection point is let go once the
                                // last helper is gone.
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while ((index < count));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only stores the container; no connection point is looked up until the first add. The
        /// cast throws InvalidCastException if the object does not implement
        /// IConnectionPointContainer. A null container passes the cast and fails later, in Init.
        /// </summary>
        public RefEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Unadvises every sink still registered and releases the connection point, as the last
        /// remove does.
        /// </summary>
        public void Dispose() {
            // Takes the same lock as add and remove, so no subscription can change while the
            // helpers are being unadvised.
            System.Threading.Monitor.Enter(this);
            try {
                // Null means nothing is connected, so a second Dispose, or one after the last
                // remove, does nothing here.
                if ((this.m_ConnectionPoint != null)) {
                    // Cookies are unadvised in list order. The list itself is not emptied; it is
                    // simply dropped below.
                    foreach (RefEvents_SinkHelper helper in this.m_aEventSinkHelpers) {
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    // After this, an add would call Init again and reconnect through the stored
                    // container.
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
            // Called outside the lock, after the cleanup has finished.
            System.GC.SuppressFinalize(this);
        }
    }
}
