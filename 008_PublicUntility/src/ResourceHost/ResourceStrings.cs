using System.Resources;

namespace ResourceHost
{
    /// <summary>
    /// Index-keyed string table. The strings live in the embedded resource "ResourceHost.ResourceStrings",
    /// which this project does not ship; without it every lookup returns null.
    /// </summary>
    internal static class ResourceStrings
    {
        private const string TableName = "ResourceHost.ResourceStrings";
        private static readonly ResourceManager Table =
            typeof(ResourceStrings).Assembly.GetManifestResourceInfo(TableName + ".resources") == null
                ? null
                : new ResourceManager(TableName, typeof(ResourceStrings).Assembly);

        public static string wwoVwhdm2s(int index)
        {
            return Table?.GetString(index.ToString(System.Globalization.CultureInfo.InvariantCulture));
        }
    }
}
