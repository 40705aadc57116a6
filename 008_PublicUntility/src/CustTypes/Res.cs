namespace CustTypes
{
    /// <summary>
    /// Parameter names reported by the argument checks of IEnumerableExt.
    /// </summary>
    public static class Res
    {
        public const string ArgSources = "sources";
        public const string ArgOldersSource = "oldersSource";
        public const string ArgNewesrSource = "newersSource";
        public const string ArgPatchFunc = "patchFunc";
    }
}
