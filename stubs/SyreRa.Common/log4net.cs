// Stands in for the common library's logging wrapper: hands out loggers of the log4net package.
namespace SyreRa.Common
{
    public static partial class log4net
    {
        public static global::log4net.ILog GetLogger(System.Type type)
        {
            return global::log4net.LogManager.GetLogger(type);
        }

        public static global::log4net.ILog GetLogger(object owner)
        {
            return GetLogger(owner.GetType());
        }
    }
}
