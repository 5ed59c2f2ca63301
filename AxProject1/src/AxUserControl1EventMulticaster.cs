/*
 * Subclasses Project1.__UserControl1 and keeps the AxUserControl1 passed to its constructor; no
 * other members.
 */
namespace AxProject1
{
    public class AxUserControl1EventMulticaster : global::Project1.__UserControl1
    {
        private AxUserControl1 parent;
        public AxUserControl1EventMulticaster(AxUserControl1 parent)
        {
            this.parent = parent;
        }
    }
}
