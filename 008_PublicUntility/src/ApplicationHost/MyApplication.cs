namespace ApplicationHost {
    using Microsoft.VisualBasic.ApplicationServices;
    
    
    // 注意: 对此文件的任何更改都可能导致导致不正确的行为，并且如果
    // 重新生成此代码，则这些更改将会丢失。
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "11.0.0.0")]
    [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
    internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.ApplicationBase {
    }
}
