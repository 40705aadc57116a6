/*
 * Gives FastReflectionCache the way to make a constructor invoker for a ConstructorInfo key:
 * Create hands each key to ConstructorInvokerFactory. When Create runs is decided by the base
 * class.
 */
using System.Reflection;
using System.Runtime.CompilerServices;

namespace PublicUntility.FastReflection
{
    public class ConstructorInvokerCache : FastReflectionCache<ConstructorInfo, IConstructorInvoker>
    {
        [MethodImpl(MethodImplOptions.NoInlining)]
        public ConstructorInvokerCache()
        {
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        protected override IConstructorInvoker Create(ConstructorInfo key)
        {
            return FastReflectionFactories.ConstructorInvokerFactory.Create(key);
        }
    }
}
