/*
 * Contract that builds a value, such as an invoker, from a key.
 */
namespace PublicUntility.FastReflection
{
    public interface IFastReflectionFactory<TKey, TValue>
    {
        TValue Create(TKey key);
    }
}
