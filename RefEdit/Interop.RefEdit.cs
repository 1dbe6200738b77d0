namespace RefEdit {
    using System.Runtime.InteropServices;
    using System;
    
    
    internal sealed partial class RefEvents_EventProvider : RefEvents_Event , System.IDisposable {
        
        /// <summary>
        /// Every event kind shares this one container and connection point, so a handler of any
        /// kind counts toward the single shared registration. The container comes from the
        /// constructor, and the connection point is looked up from it only when first needed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per added handler, in the order added. It is null until the first
        /// add, and null again after the last helper is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// A null value means no handler is registered. Each add checks it to decide whether to run
        /// Init, so it must be reset to null whenever the last helper goes.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs lazily, under the caller's lock, on the first add or the first add after everything
        /// was removed. It replaces both the connection point and the helper list, so calling it
        /// while helpers are still registered would lose their cookies.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp0 = null;
            System.Guid tmp1;
            // The Guid(byte[]) constructor requires exactly 16 bytes. Changing any byte changes
            // which connection point is looked up.
            byte[] tmp2 = new byte[16];
            tmp2[0] = 18;
            tmp2[1] = 29;
            tmp2[2] = 210;
            tmp2[3] = 139;
            tmp2[4] = 66;
            tmp2[5] = 236;
            tmp2[6] = 206;
            tmp2[7] = 17;
            tmp2[8] = 158;
            tmp2[9] = 13;
            tmp2[10] = 0;
            tmp2[11] = 170;
            tmp2[12] = 0;
            tmp2[13] = 96;
            tmp2[14] = 2;
            tmp2[15] = 243;
            tmp1 = new System.Guid(tmp2);
            // The result is passed back through an out parameter. The cast below only retypes it.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmp1, out tmp0);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(tmp0));
            // A fresh list is created here rather than cleared, because the last removal sets the
            // field to null.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each add creates its own sink helper and its own Advise registration, so the connection
        /// point holds one advise per handler. Adding the same handler twice creates two helpers,
        /// and each matching remove drops only one of them. Every add_ and remove_ method in this
        /// class follows this same pattern, differing only in which delegate field of the helper it
        /// uses.
        /// </summary>
        public void add_MouseUp(RefEvents_MouseUpEventHandler handler) {
            // The lock on this is shared by every add and remove method. This keeps Init, the
            // helper list and the connection point consistent across threads.
            System.Threading.Monitor.Enter(this);
            try {
                // The first subscriber of any kind triggers the connection point lookup.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                // The returned cookie identifies this one registration, and Unadvise needs it
                // later. If Advise throws, no helper is added to the list and the lock is still
                // released by the finally block.
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                // The cookie is kept on the helper itself, so a remove can unadvise exactly the
                // registration it made.
                tmp0.m_dwCookie = tmp1;
                tmp0.m_MouseUpDelegate = handler;
                // A helper is added to the list only after Advise succeeded, so every helper in
                // the list has a live cookie.
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                // Exit sits in the finally block so the lock is released even when Init or Advise
                // throws.
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Drops the first helper whose delegate of this kind equals the handler. Delegate equality
        /// compares target and method, so a separately built delegate for the same method and
        /// target matches. A handler that was never added matches nothing, and nothing changes.
        /// </summary>
        public void remove_MouseUp(RefEvents_MouseUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // This count is taken before any removal, so a value of 1 means the matched helper
                // is the last one registered.
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                // On an empty list the loop body is skipped entirely.
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        // Helpers made for other event kinds leave this field null, so the null
                        // check skips them.
                        if (((tmp2.m_MouseUpDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_MouseUpDelegate)).Equals(handler))) {
                            // The loop breaks right after removing, so the shift of later indexes
                            // never affects the scan.
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            // While other helpers remain, the connection point stays alive for
                            // them. This applies even when they belong to other event kinds.
                            if ((tmp0 > 1)) {
                            }
                            else {
                                // Releasing the connection point and nulling both fields returns
                                // the provider to its initial state. The next add then runs Init
                                // again.
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Only one helper is removed per call, even when the same handler was
                            // added more than once.
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern as MouseUp, stored in the MouseMove delegate field.
        /// </summary>
        public void add_MouseMove(RefEvents_MouseMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_MouseMoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern as MouseUp, matching on the MouseMove delegate field.
        /// </summary>
        public void remove_MouseMove(RefEvents_MouseMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_MouseMoveDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_MouseMoveDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the MouseDown delegate field.
        /// </summary>
        public void add_MouseDown(RefEvents_MouseDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_MouseDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the MouseDown delegate field.
        /// </summary>
        public void remove_MouseDown(RefEvents_MouseDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_MouseDownDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_MouseDownDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the KeyUp delegate field.
        /// </summary>
        public void add_KeyUp(RefEvents_KeyUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_KeyUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the KeyUp delegate field.
        /// </summary>
        public void remove_KeyUp(RefEvents_KeyUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_KeyUpDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_KeyUpDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the KeyPress delegate field.
        /// </summary>
        public void add_KeyPress(RefEvents_KeyPressEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_KeyPressDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the KeyPress delegate field.
        /// </summary>
        public void remove_KeyPress(RefEvents_KeyPressEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_KeyPressDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_KeyPressDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the KeyDown delegate field.
        /// </summary>
        public void add_KeyDown(RefEvents_KeyDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_KeyDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the KeyDown delegate field.
        /// </summary>
        public void remove_KeyDown(RefEvents_KeyDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_KeyDownDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_KeyDownDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the Error delegate field.
        /// </summary>
        public void add_Error(RefEvents_ErrorEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_ErrorDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the Error delegate field.
        /// </summary>
        public void remove_Error(RefEvents_ErrorEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_ErrorDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_ErrorDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the DropButtonClick delegate field.
        /// </summary>
        public void add_DropButtonClick(RefEvents_DropButtonClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_DropButtonClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the DropButtonClick delegate field.
        /// </summary>
        public void remove_DropButtonClick(RefEvents_DropButtonClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_DropButtonClickDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_DropButtonClickDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the DblClick delegate field.
        /// </summary>
        public void add_DblClick(RefEvents_DblClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_DblClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the DblClick delegate field.
        /// </summary>
        public void remove_DblClick(RefEvents_DblClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_DblClickDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_DblClickDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the Change delegate field.
        /// </summary>
        public void add_Change(RefEvents_ChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_ChangeDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the Change delegate field.
        /// </summary>
        public void remove_Change(RefEvents_ChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_ChangeDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_ChangeDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the BeforeDropOrPaste delegate field.
        /// </summary>
        public void add_BeforeDropOrPaste(RefEvents_BeforeDropOrPasteEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_BeforeDropOrPasteDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the BeforeDropOrPaste delegate field.
        /// </summary>
        public void remove_BeforeDropOrPaste(RefEvents_BeforeDropOrPasteEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_BeforeDropOrPasteDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_BeforeDropOrPasteDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same add pattern, stored in the BeforeDragOver delegate field.
        /// </summary>
        public void add_BeforeDragOver(RefEvents_BeforeDragOverEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                RefEvents_SinkHelper tmp0 = new RefEvents_SinkHelper();
                int tmp1 = 0;
                this.m_ConnectionPoint.Advise(tmp0, out tmp1);
                tmp0.m_dwCookie = tmp1;
                tmp0.m_BeforeDragOverDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmp0);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same remove pattern, matching on the BeforeDragOver delegate field.
        /// </summary>
        public void remove_BeforeDragOver(RefEvents_BeforeDragOverEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                int tmp0 = (this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count;
                int tmp1 = 0;
                if ((0 < tmp0)) {
                    do  {
                        RefEvents_SinkHelper tmp2 = ((RefEvents_SinkHelper)(this.m_aEventSinkHelpers[tmp1]));
                        if (((tmp2.m_BeforeDragOverDelegate != null) 
                                    && ((System.Delegate)(tmp2.m_BeforeDragOverDelegate)).Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(tmp1);
                            this.m_ConnectionPoint.Unadvise(tmp2.m_dwCookie);
                            if ((tmp0 > 1)) {
                            }
                            else {
                                if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        tmp1++;
                    }
                    while ((tmp1 < tmp0));
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Casting a COM object to this interface queries it for that interface. A container that
        /// lacks it fails here with an InvalidCastException, before any handler is added. No
        /// connection point is looked up until the first add.
        /// </summary>
        public RefEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Unadvises every sink still registered and releases the connection point, as the last
        /// remove does.
        /// </summary>
        public void Dispose() {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint != null)) {
                    foreach (RefEvents_SinkHelper tmp0 in this.m_aEventSinkHelpers) {
                        this.m_ConnectionPoint.Unadvise(tmp0.m_dwCookie);
                    }
                    if (Marshal.IsComObject(this.m_ConnectionPoint)) System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
            System.GC.SuppressFinalize(this);
        }
    }
}
