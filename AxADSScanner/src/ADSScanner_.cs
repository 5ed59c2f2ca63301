/*
 * Sink classes receive callbacks through the ADSScanner interfaces and pass them to the owning
 * wrapper's Raise methods, wrapping the arguments in an event object whose fields are then copied
 * back into the by-ref parameters.
 */
namespace AxADSScanner
{
	/// <summary>
	/// Stores its parent but forwards no events.
	/// </summary>
	public class AxUserControl1EventMulticaster : ADSScanner.__UserControl1
	{
		private AxUserControl1 parent;
		public AxUserControl1EventMulticaster(AxUserControl1 parent)
		{
			this.parent = parent;
		}
	}
	public class AxFTPDownloadEventMulticaster : ADSScanner.__FTPDownload
	{
		private AxFTPDownload parent;
		public AxFTPDownloadEventMulticaster(AxFTPDownload parent)
		{
			this.parent = parent;
		}
		virtual public void TransferByt(ref int nbytes, ref int tBytes)
		{
			__FTPDownload_TransferBytEvent e = new __FTPDownload_TransferBytEvent(nbytes, tBytes);
			// Copying e's fields back lets a handler change the caller's byte counts.
			parent.RaiseOnTransferByt(parent, e);			nbytes = e.nbytes;			tBytes = e.tBytes;
		}
		virtual public void ProgressAdv(ref short u)
		{
			__FTPDownload_ProgressAdvEvent e = new __FTPDownload_ProgressAdvEvent(u);
			parent.RaiseOnProgressAdv(parent, e);			u = e.u;
		}
		virtual public void TraceMesaj(ref string ms)
		{
			__FTPDownload_TraceMesajEvent e = new __FTPDownload_TraceMesajEvent(ms);
			parent.RaiseOnTraceMesaj(parent, e);			ms = e.ms;
		}
	}
}
