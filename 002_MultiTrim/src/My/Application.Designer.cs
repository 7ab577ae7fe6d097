namespace MultiTrim.My {
    using System.ComponentModel;
    using System.Diagnostics;
    using Microsoft.VisualBasic.Devices;
    
    
    [EditorBrowsable(EditorBrowsableState.Never), 
     global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0")]
    internal class MyApplication : Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase {
        [global::System.Diagnostics.DebuggerNonUserCode()]
        public MyApplication() : 
                base() {
        }
    }
    
    [EditorBrowsable(EditorBrowsableState.Never), 
     global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0")]
    internal class MyComputer : Computer {
        [global::System.Diagnostics.DebuggerHidden()]
        [EditorBrowsable(EditorBrowsableState.Never)]
        public MyComputer() : 
                base() {
        }
    }
}
