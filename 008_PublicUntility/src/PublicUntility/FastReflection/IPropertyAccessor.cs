/*
 * Contract for reading and writing a property on a boxed instance.
 */
namespace PublicUntility.FastReflection
{
    public interface IPropertyAccessor
    {
        object GetValue(object instance);

        void SetValue(object instance, object value);
    }
}
