/*
 * Tests that BindableBase raises change events only for real changes, and that AddDataBinding
 * takes member names from lambdas and returns a detached binding when WinForms refuses one.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using PublicUntility.Extension;
using PublicUntility.Helper;
using Xunit;

namespace PublicUntility.Tests
{
    public class BindingTests
    {
        private class Item : BindableBase
        {
            private long _left;
            private string _name;

            // The form 004 (ClipRange, TaskItem) writes: SetProperty(_field, value).
            public long Left { get => _left; set => SetProperty(ref _left, value); }

            /// <summary>
            /// Names the property through a lambda, and the events must still report it as Name.
            /// </summary>
            public string Name { get => _name; set => SetProperty(ref _name, value, () => Name); }
        }

        [Fact]
        public void SetProperty_RaisesChangingThenChanged_OnlyWhenValueDiffers()
        {
            var item = new Item();
            var log = new List<string>();
            item.PropertyChanging += (s, e) => log.Add("changing " + e.PropertyName);
            // The handler reads both properties, so each line shows that Changed fires after the
            // field is written.
            item.PropertyChanged += (s, e) => log.Add("changed " + e.PropertyName + "=" + item.Left + "/" + item.Name);

            item.Left = 5;
            item.Name = "a";
            // Setting equal values again must raise no events, so the log stays at four entries.
            item.Left = 5;
            item.Name = "a";

            // Changing comes before Changed, and the first line ends in an empty Name because it
            // was still null.
            Assert.Equal(new[] { "changing Left", "changed Left=5/", "changing Name", "changed Name=5/a" }, log);
        }

        [Fact]
        public void AddDataBinding_BindsNamedProperties_AndReturnsDetachedBindingOnFailure()
        {
            var source = new Item { Name = "first" };
            using (var box = new TextBox { BindingContext = new BindingContext() })
            {
                // With a BindingContext set, the text box takes the source value at once.
                Binding binding = box.AddDataBinding(b => b.Text, source, s => s.Name, true, DataSourceUpdateMode.OnPropertyChanged);
                Assert.Equal("Text", binding.PropertyName);
                Assert.Equal("Name", binding.BindingMemberInfo.BindingField);
                Assert.Equal("first", box.Text);

                // A second binding of the same control property is refused by WinForms.
                Binding refused = box.AddDataBinding(b => b.Text, source, s => s.Name);
                // A refused binding comes back with an empty property name and no control, and the
                // collection keeps only the first.
                Assert.Equal(string.Empty, refused.PropertyName);
                Assert.Null(refused.Control);
                Assert.Same(binding, Assert.Single(box.DataBindings.Cast<Binding>()));
            }
        }
    }
}
