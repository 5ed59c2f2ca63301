/*
 * Wraps a COM connection point container to reach the control's event connection point. The
 * constructor only stores the container. Init then looks up the connection point by interface id
 * and creates the sink helper list, so Init must run before either of those fields is used.
 */
namespace Project1 {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Collections;

    
    internal sealed class __UserControl1_EventProvider : __UserControl1_Event, System.IDisposable {
        
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;

        private ArrayList m_aEventSinkHelpers;

        private UCOMIConnectionPoint m_ConnectionPoint;

        private void Init() {
            UCOMIConnectionPoint connectionPoint;
            System.Guid interfaceId = new System.Guid(new byte[] {
                        208,
                        21,
                        128,
                        240,
                        106,
                        100,
                        132,
                        64,
                        140,
                        35,
                        74,
                        228,
                        239,
                        37,
                        41,
                        94});
            // The interface id is passed by reference, as the COM signature requires.
            m_ConnectionPointContainer.FindConnectionPoint(ref interfaceId, out connectionPoint);
            this.m_ConnectionPoint = ((UCOMIConnectionPoint)(connectionPoint));
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// The cast throws InvalidCastException when the object does not implement
        /// UCOMIConnectionPointContainer.
        /// </summary>
        public __UserControl1_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((UCOMIConnectionPointContainer)(container));
        }

        /// <summary>
        /// Dispose only suppresses finalization and releases nothing else.
        /// </summary>
        public void Dispose() {
            System.GC.SuppressFinalize(this);
        }
    }
}
