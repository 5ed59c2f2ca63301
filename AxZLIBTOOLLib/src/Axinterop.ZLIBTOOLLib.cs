using System;
using System.Windows.Forms;
namespace AxZLIBTOOLLib
{
	//---------------------------------------------------
	// AxZlibToolEventMulticaster
	//---------------------------------------------------
	// Multicaster handles the _DZlibToolEvents_Event events from the OCX control
    public class AxZlibToolEventMulticaster : ZLIBTOOLLib._DZlibToolEvents {
        private AxZlibTool parent;

        public AxZlibToolEventMulticaster(AxZlibTool parent) {
            this.parent = parent;
        }

		// this gets called if you use advise
        public virtual void Progress (short percent_complete) {
            // The percentage is forwarded unchanged, with no range check.
            _DZlibToolEvents_ProgressEvent e = new _DZlibToolEvents_ProgressEvent(percent_complete);
            // Sender is the hosting control rather than this multicaster, so app handlers see the
            // control that raised the event.
            this.parent.RaiseOnProgress(parent, e);
        }	
    }

}
