using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;

namespace ConsoleApplication1.My {
    [GeneratedCodeAttribute("MyTemplate", "8.0.0.0")]
    [EditorBrowsable(EditorBrowsableState.Never)]
    internal class MyComputer : Microsoft.VisualBasic.Devices.Computer {
        [EditorBrowsable(EditorBrowsableState.Never)]
        [DebuggerHidden()]
        public MyComputer() : base() {
        }
    }
}
