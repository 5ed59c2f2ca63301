// Stands in for the two interfaces of the ZlibTool type library import (ZLIBTOOLLib/src) that the
// import itself lacks and that its ZlibToolClass names: the coclass interface ZlibTool and the event
// interface _DZlibToolEvents_Event. Nothing calls through them; the managed AxZlibTool does the work.
namespace ZLIBTOOLLib
{
    public interface ZlibTool : _DZlibTool
    {
    }

    public interface _DZlibToolEvents_Event
    {
    }
}
