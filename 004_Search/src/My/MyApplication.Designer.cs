namespace Search.My
{
    using Microsoft.VisualBasic.ApplicationServices;
    using Microsoft.VisualBasic.Devices;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.CodeDom.Compiler;

    [
    EditorBrowsable(EditorBrowsableState.Never),
    GeneratedCodeAttribute("MyTemplate", "8.0.0.0")
    ]
    class MyApplication : ApplicationBase
    {
        public MyApplication()
        {
        }
    }
}
