using System.Collections;

namespace PublicUntility.Interfaces
{
    /// <summary>
    /// A comparer that is told which property it sorts by.
    /// </summary>
    public interface IPropertyComparer : IComparer
    {
        string PropertyName { set; }
    }
}
