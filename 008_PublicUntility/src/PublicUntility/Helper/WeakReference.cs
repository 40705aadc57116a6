/*
 * Typed wrapper over the non-generic WeakReference. Target reads back null both after collection
 * and when the stored object is not a T, because the getter uses an as cast.
 */
using System;
using System.Runtime.Serialization;

namespace PublicUntility.Helper
{
    [Serializable]
    public class WeakReference<T> : WeakReference where T : class
    {
        public new T Target
        {
            get { return base.Target as T; }
            set { base.Target = value; }
        }

        public WeakReference(T target) : base(target)
        {
        }

        public WeakReference(T target, bool trackResurrection) : base(target, trackResurrection)
        {
        }

        /// <summary>
        /// Serialization constructor, so a deserialized instance is rebuilt by the base class.
        /// </summary>
        public WeakReference(SerializationInfo info, StreamingContext context) : base(info, context)
        {
        }
    }
}
