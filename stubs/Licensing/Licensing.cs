// A stand-in for the outside licence framework that the program calls (004 FormMainApp.New and
// CheckLicense: ConvertUtility.DecodeLic, LicenseManager.GetInstance().CheckStatus,
// TrialReg.Enumerations.EnumRegStatus, ActivateOnce.IsActOpen; 004 FormTrialReminder: VersionRes;
// 004 RegisterMgr.Register: LicenseManager.Activate).
// The framework, its licence files, its activation server and its store are not part of this
// project. This stand-in holds no licence and makes none: every check answers unregistered, so the
// program stays in its trial; registering and buying are refused.
using System.Reflection;

namespace TrialReg.Enumerations
{
    public enum EnumRegStatus
    {
        Unregistered,
        Activated
    }
}

/// <summary>Reads the saved licence.</summary>
public static class ConvertUtility
{
    /// <summary>The decoded licence text; no licence is shipped or can be made, so there is none.</summary>
    public static string DecodeLic()
    {
        return null;
    }
}

/// <summary>Checks the program's registration.</summary>
public sealed class LicenseManager
{
    private static readonly LicenseManager Instance = new LicenseManager();

    private LicenseManager()
    {
    }

    public static LicenseManager GetInstance()
    {
        return Instance;
    }

    /// <summary>
    /// The registration status. Without a licence it is always Unregistered; showTrialWarn is the
    /// caller's wish to see the trial reminder, which the caller itself shows.
    /// </summary>
    public TrialReg.Enumerations.EnumRegStatus CheckStatus(bool showTrialWarn)
    {
        return TrialReg.Enumerations.EnumRegStatus.Unregistered;
    }

    /// <summary>
    /// Activates the licence of email with code. The activation server is not part of this project,
    /// so no code is accepted: always false.
    /// </summary>
    public bool Activate(string email, string code)
    {
        return false;
    }
}

/// <summary>The framework's activation window.</summary>
public static class ActivateOnce
{
    /// <summary>True while an activation window is open; this stand-in never opens one.</summary>
    public static bool IsActOpen => false;
}

/// <summary>Version, purchase and registration entry points of the framework.</summary>
public static class VersionRes
{
    /// <summary>The product name of the running program.</summary>
    public static string GetProductName()
    {
        Assembly entry = Assembly.GetEntryAssembly();
        return entry == null ? string.Empty : entry.GetName().Name;
    }

    /// <summary>Opens the vendor's store for the product; the store is not part of this project, so nothing is bought.</summary>
    public static void PurchaseNow(string productName, string source)
    {
    }

    /// <summary>Opens the vendor's activation form; the activation server is not part of this project, so no code is accepted.</summary>
    public static void OpenAuthorizeForm()
    {
    }
}
