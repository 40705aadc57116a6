// A stand-in for the vendor's string resources (namespace com.zenvitor.mvc.resource: str9, cc7, str24,
// str42-str45, str60), written from the program's callers (004 FormMain). The vendor keeps these
// texts in a resource table that is not part of this project and is not shipped; each string is
// looked up there by its key and, when the table is absent or lacks the key, the key's own name is
// returned (e.g. str9.Att_Main_Window_Title gives "Att_Main_Window_Title").
using System.Globalization;
using System.Resources;

namespace com.zenvitor.mvc.resource
{
    internal static class ResourceTable
    {
        private static readonly ResourceManager Manager =
            new ResourceManager("com.zenvitor.mvc.resource.Strings", typeof(ResourceTable).Assembly);

        internal static string Get(string key)
        {
            try
            {
                return Manager.GetString(key, CultureInfo.CurrentUICulture) ?? key;
            }
            catch (MissingManifestResourceException)
            {
                return key;
            }
        }
    }

    public static class str9
    {
        public static string Att_Main_Window_Title => ResourceTable.Get(nameof(Att_Main_Window_Title));
    }

    public static class cc7
    {
        public static string Att_menu_about => ResourceTable.Get(nameof(Att_menu_about));
    }

    public static class str24
    {
        public static string Name_miUpdate => ResourceTable.Get(nameof(Name_miUpdate));
    }

    public static class str42
    {
        public static string Menu_faq => ResourceTable.Get(nameof(Menu_faq));
    }

    public static class str43
    {
        public static string Menu_help => ResourceTable.Get(nameof(Menu_help));
    }

    public static class str44
    {
        public static string Menu_support => ResourceTable.Get(nameof(Menu_support));
    }

    public static class str45
    {
        public static string Menu_feedback => ResourceTable.Get(nameof(Menu_feedback));
    }

    public static class str60
    {
        public static string Att_menu_register => ResourceTable.Get(nameof(Att_menu_register));
    }
}
