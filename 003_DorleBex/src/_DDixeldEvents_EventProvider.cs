/*
 * Connects .NET event subscriptions to a COM connection point for the _DDixeldEvents source
 * interface. The constructor only stores the container, and the connection point is looked up
 * lazily on the first add to either event. Each add advises a new sink helper and keeps it, with
 * its cookie and delegate, in a shared list. A remove unadvises the matching helper, and when that
 * helper was the last one it also releases the connection point, so a later add starts over. All
 * of this shared state is changed only while holding the lock on the instance, and Dispose
 * unadvises whatever helpers remain.
 */
namespace DorleBex {
    using System;
    
    
    internal sealed partial class _DDixeldEvents_EventProvider : _DDixeldEvents_Event, IDisposable {
        
        /// <summary>
        /// Set by casting the constructor argument, so an object that is not a connection point
        /// container fails there with an InvalidCastException.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per subscription, in the order they were added. It is null before
        /// the first add and after the last helper is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means the connection point is not yet found or has been released, and the add
        /// accessors test this to decide whether to call Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Finds the connection point by the GUID of the _DDixeldEvents type and starts an empty
        /// helper list. It is only called while the instance lock is held.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            System.Guid eventsGuid = typeof(DorleBex._DDixeldEvents).GUID;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        public event DorleBex._DDixeldEvents_ImageExistEventHandler ImageExist {
            add {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    // Every handler gets its own sink, so adding the same delegate twice advises
                    // twice and needs two removes.
                    DorleBex._DDixeldEvents_SinkHelper sinkHelper = new DorleBex._DDixeldEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    // The cookie returned by Advise is kept because Unadvise needs it later.
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_ImageExistDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_aEventSinkHelpers != null)) {
                        // The count is read before RemoveAt, so a value of 1 means the helper
                        // being removed is the last one.
                        int helperCount = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < helperCount); index = (index + 1)) {
                            DorleBex._DDixeldEvents_SinkHelper sinkHelper = ((DorleBex._DDixeldEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Only the first helper whose ImageExist delegate equals the value is
                            // removed, and helpers that hold only a DixleStatus delegate are
                            // skipped. Removing a handler that was never added changes nothing.
                            if (((sinkHelper.m_ImageExistDelegate != null) 
                                        && sinkHelper.m_ImageExistDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // If other helpers remain, the connection point stays open; for
                                // example, a count of 3 drops to 2 and the loop ends.
                                if ((helperCount > 1)) {
                                    break;
                                }
                                // Once the last subscriber is gone, the COM connection point is
                                // released and both fields are reset, so the next add calls Init
                                // again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public event DorleBex._DDixeldEvents_DixleStatusEventHandler DixleStatus {
            add {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    DorleBex._DDixeldEvents_SinkHelper sinkHelper = new DorleBex._DDixeldEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_DixleStatusDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_aEventSinkHelpers != null)) {
                        int helperCount = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < helperCount); index = (index + 1)) {
                            DorleBex._DDixeldEvents_SinkHelper sinkHelper = ((DorleBex._DDixeldEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Matches on the DixleStatus delegate and otherwise follows the same
                            // removal steps as ImageExist.
                            if (((sinkHelper.m_DixleStatusDelegate != null) 
                                        && sinkHelper.m_DixleStatusDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// No COM call happens here; the connection point is found on the first add.
        /// </summary>
        public _DDixeldEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        /// <summary>
        /// Unadvises every sink still held and releases the connection point.
        /// </summary>
        public void Finalize() {
            System.Threading.Monitor.Enter(this);
            try {
                // If nothing was ever added, or cleanup already ran, nothing is done, so repeated
                // calls do no harm.
                if ((this.m_ConnectionPoint != null)) {
                    foreach (DorleBex._DDixeldEvents_SinkHelper sinkHelper in this.m_aEventSinkHelpers) {
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    // Both fields are cleared before ReleaseComObject, so the provider reads as
                    // uninitialized even if the release throws. Such an exception is discarded.
                    System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = this.m_ConnectionPoint;
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(connectionPoint);
                }
            }
            catch (System.Exception) {
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Runs the same cleanup, then suppresses finalization for this instance.
        /// </summary>
        public void Dispose() {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
}
