namespace PublicUntility.MyProject
{
    /// <summary>
    /// Parameter names reported by the argument checks of IEnumerableExt.
    /// </summary>
    public static class Res
    {
        public const string ArgSource = "source";
        public const string ArgKeySelector = "keySelector";
        public const string ArgAction = "action";
        public const string ArgCount = "count";
        public const string ArgOnNext = "onNext";
        public const string ArgOnError = "onError";
        public const string ArgOnCompleted = "onCompleted";
    }
}
