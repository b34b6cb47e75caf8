/*
 * Declares a single dispose method for objects that release resources.
 */
namespace elmevio.ccw.server.ocean
{
    public interface Disposable
    {
        void dispose();
    }
}
