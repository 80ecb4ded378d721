namespace Search.My
{
    using Microsoft.VisualBasic.Devices;
    using System.Diagnostics;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.CodeDom.Compiler;

    [
    EditorBrowsable(EditorBrowsableState.Never),
    GeneratedCodeAttribute("MyTemplate", "8.0.0.0")
    ]
    class MyComputer : Computer
    {
        [EditorBrowsable(EditorBrowsableState.Never)]
        [DebuggerHidden]
        public MyComputer()
        {
        }
    }
}
