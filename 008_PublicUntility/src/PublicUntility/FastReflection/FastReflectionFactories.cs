/*
 * Exposes one shared factory that turns a ConstructorInfo into an IConstructorInvoker; each Create
 * call builds a new invoker and caches nothing.
 */
using System.Reflection;

namespace PublicUntility.FastReflection
{
    public static class FastReflectionFactories
    {
        public static IFastReflectionFactory<ConstructorInfo, IConstructorInvoker> ConstructorInvokerFactory { get; } = new ConstructorInvokerFactory();
    }

    public class ConstructorInvokerFactory : IFastReflectionFactory<ConstructorInfo, IConstructorInvoker>
    {
        public IConstructorInvoker Create(ConstructorInfo key)
        {
            return new ConstructorInvoker(key);
        }
    }
}
