/*
 * Event data carrying two RectangleF values, OldValue and NewValue, set by the constructor and
 * both writable afterwards.
 */
using System;
using System.Drawing;

namespace PublicUntility.EventsPublic
{
    public class TargetRectangleChangedEventArgs : EventArgs
    {
        public TargetRectangleChangedEventArgs(RectangleF oldValue, RectangleF newValue)
        {
            OldValue = oldValue;
            NewValue = newValue;
        }

        public RectangleF NewValue { get; set; }

        public RectangleF OldValue { get; set; }
    }
}
