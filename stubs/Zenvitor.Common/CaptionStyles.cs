// A stand-in for the vendor UI framework's caption style enum, which it declares in the
// System.Windows.Forms namespace (004 FormMsgBox.Designer sets FormSkinFramePop.HasCaption to
// System.Windows.Forms.CaptionStyles.Standard).
namespace System.Windows.Forms
{
    public enum CaptionStyles
    {
        None,
        Standard
    }
}
