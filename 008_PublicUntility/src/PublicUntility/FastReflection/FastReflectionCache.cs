namespace PublicUntility.FastReflection
{
    /// <summary>
    /// Base of the caches that build one fast-reflection object per key.
    /// </summary>
    public abstract class FastReflectionCache<TKey, TValue>
    {
        protected abstract TValue Create(TKey key);
    }
}
