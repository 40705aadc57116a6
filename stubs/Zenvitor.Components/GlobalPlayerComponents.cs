// A stand-in for the vendor's Zenvitor.Components.GlobalPlayerComponents, written from its callers (004
// PlayerService): the controls that belong to each player picture box, registered by the window that
// holds the player and looked up by the player service.
using System.Collections.Concurrent;
using System.Windows.Forms;

namespace Zenvitor.Components
{
    public static class GlobalPlayerComponents
    {
        public static ConcurrentDictionary<Control, object> ComponentsCache { get; } =
            new ConcurrentDictionary<Control, object>();
    }
}
