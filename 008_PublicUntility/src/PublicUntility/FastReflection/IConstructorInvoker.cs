/*
 * Contract for constructing an object from an array of boxed arguments.
 */
namespace PublicUntility.FastReflection
{
    public interface IConstructorInvoker
    {
        object Invoke(params object[] parameters);
    }
}
