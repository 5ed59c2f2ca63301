/*
 * Event sink object whose m_dwCookie holds a connection cookie, set to zero when constructed.
 */
namespace Project1 {
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class __UserControl1_SinkHelper : __UserControl1 {
        
        public int m_dwCookie;

        internal __UserControl1_SinkHelper() {
            this.m_dwCookie = 0;
        }
    }
}
