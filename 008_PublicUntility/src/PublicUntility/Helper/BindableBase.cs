/*
 * Base class for objects that announce property changes, with per-instance PropertyChanging and
 * PropertyChanged events plus a pair of static events shared by every derived type. SetProperty
 * compares the backing field with the new value. Only when they differ does it raise changing,
 * assign, then raise changed. SetPropertyStatic does the same through the static events. Names
 * come from a lambda via ExtractPropertyName, from the caller's member name, or as a plain string,
 * and each path ends at the string-taking On... methods, which raise through the Raise extension.
 */
using PublicUntility.Extension;
using System;
using System.ComponentModel;
using System.Linq.Expressions;
using System.Runtime.CompilerServices;

namespace PublicUntility.Helper
{
    [Serializable]
    public abstract class BindableBase : INotifyPropertyChanging, INotifyPropertyChanged
    {
        /// <summary>
        /// The field is excluded from serialization, so subscribed handlers are not serialized
        /// along with the object.
        /// </summary>
        [field: NonSerialized] public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// Static and declared on this base, so one event is shared by all derived types; handlers
        /// get a null sender and only the property name to go by.
        /// </summary>
        public static event PropertyChangedEventHandler PropertyChangedStatic;

        [field: NonSerialized] public event PropertyChangingEventHandler PropertyChanging;

        public static event PropertyChangingEventHandler PropertyChangingStatic;

        [MethodImpl(MethodImplOptions.NoInlining)]
        protected BindableBase()
        {
        }


        #region Public

        #region On Property Changed in Object level

        /// <summary>
        /// Virtual, and the expression overload and both instance SetProperty overloads route
        /// through here, so an override sees every instance change notification.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public virtual void OnPropertyChanged(string propertyName)
        {
            this.PropertyChanged.Raise(this,
                                       new PropertyChangedEventArgs(propertyName: propertyName));
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public void OnPropertyChanged<T>(Expression<Func<T>> propertyExpression)
        {
            // Turns a lambda such as () => Name into the string name before raising.
            var propertyName = propertyExpression.ExtractPropertyName();

            this.OnPropertyChanged(
                propertyName: propertyName
            );
        }

        #endregion On Property Changed in Object level

        #region On Property Changed in Static level

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void OnPropertyChangedStatic(string propertyName)
        {
            // Static events have no instance, so sender is passed as null.
            PropertyChangedStatic.Raise(sender: null,
                                        e: new PropertyChangedEventArgs(propertyName: propertyName));
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void OnPropertyChangedStatic<T>(Expression<Func<T>> propertyExpression)
        {
            var propertyName = propertyExpression.ExtractPropertyName();

            BindableBase.OnPropertyChangedStatic(
                    propertyName: propertyName
                );
        }

        #endregion On Property Changed in Static level

        #region On Property Changing in Object level

        [MethodImpl(MethodImplOptions.NoInlining)]
        public virtual void OnPropertyChanging(string propertyName)
        {
            this.PropertyChanging.Raise(this,
                                        new PropertyChangingEventArgs(propertyName: propertyName));
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public void OnPropertyChanging<T>(Expression<Func<T>> propertyExpression)
        {
            var propertyName = propertyExpression.ExtractPropertyName();

            this.OnPropertyChanging(
                propertyName: propertyName
            );
        }

        #endregion On Property Changing in Object level

        #region On Property Changing in Static level

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void OnPropertyChangingStatic(string propertyName)
        {
            PropertyChangingStatic.Raise(sender: null,
                                         e: new PropertyChangingEventArgs(propertyName: propertyName));
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void OnPropertyChangingStatic<T>(Expression<Func<T>> propertyExpression)
        {
            var propertyName = propertyExpression.ExtractPropertyName();

            BindableBase.OnPropertyChangingStatic(
                    propertyName: propertyName
                );
        }

        #endregion On Property Changing in Static level

        #endregion Public

        #region Protected

        [MethodImpl(MethodImplOptions.NoInlining)]
        protected virtual bool SetProperty<T>(ref T storage,
                                              T value,
                                              Expression<Func<T>> propertyExpression,
                                              Func<T, T, bool> equals = null)
        {
            // A supplied comparer replaces object.Equals, e.g. for case-insensitive strings. When
            // the values count as equal, the method returns false and raises nothing;
            // object.Equals treats two nulls as equal.
            if (equals != null)
            {
                if (equals(storage, value))
                {
                    return false;
                }
            }
            else
            {
                if (object.Equals(storage, value))
                {
                    return false;
                }
            }


            // Changing is raised before the assignment and Changed after it, so changing handlers
            // still read the old value and changed handlers read the new one; swapping these steps
            // would break that.
            OnPropertyChanging<T>(
                    propertyExpression: propertyExpression
                );
            storage = value;
            OnPropertyChanged<T>(
                    propertyExpression: propertyExpression
                );

            // True tells the caller the value really changed, e.g. storage 3 and value 4 returns
            // true after both events.
            return true;
        } // ++ SetProperty ++

        /// <summary>
        /// SetProperty named by the calling property itself, for callers that pass no expression.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        protected bool SetProperty<T>(ref T storage, T value, [CallerMemberName] string propertyName = null)
        {
            // Here only object.Equals decides: storage 3 and value 3 returns false and no event
            // fires, while a call from a setter named Title raises both events with the name
            // Title.
            if (object.Equals(storage, value))
            {
                return false;
            }

            OnPropertyChanging(propertyName);
            storage = value;
            OnPropertyChanged(propertyName);
            return true;
        }

        /// <summary>
        /// Static counterpart for static backing fields, using the same comparison and order, but
        /// notifications go to the static events with a null sender since no instance exists.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        protected static bool SetPropertyStatic<T>(ref T storage,
                                                   T value,
                                                   Expression<Func<T>> propertyExpression,
                                                   Func<T, T, bool> equals = null)
        {
            if (equals != null)
            {
                if (equals(storage, value))
                {
                    return false;
                }
            }
            else
            {
                if (object.Equals(storage, value))
                {
                    return false;
                }
            }

            OnPropertyChangingStatic<T>(
                    propertyExpression: propertyExpression
                );
            storage = value;
            OnPropertyChangedStatic<T>(
                    propertyExpression: propertyExpression
                );

            return true;
        } // ++ SetPropertyStatic ++

        #endregion Protected
    }
}
