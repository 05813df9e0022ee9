using Microsoft.VisualBasic.ApplicationServices;

namespace DNV_C205_VIV.My
{
    /// <summary>
    /// What a VB program gets from its My namespace, written out for C#: the members frmMain uses
    /// (Application.Info and the default instance of frmHelpDamping).
    /// </summary>
    internal static class MyProject
    {
        private static readonly MyApplication m_Application = new MyApplication();
        private static readonly MyForms m_Forms = new MyForms();

        internal static MyApplication Application
        {
            get { return m_Application; }
        }

        internal static MyForms Forms
        {
            get { return m_Forms; }
        }

        internal sealed class MyApplication
        {
            private readonly AssemblyInfo m_Info = new AssemblyInfo(typeof(MyProject).Assembly);

            /// <summary>ProductName, Version and Description of this program's assembly.</summary>
            internal AssemblyInfo Info
            {
                get { return m_Info; }
            }
        }

        internal sealed class MyForms
        {
            private DNV_C205_VIV.frmHelpDamping m_frmHelpDamping;

            /// <summary>The default instance, made again once it has been closed.</summary>
            internal DNV_C205_VIV.frmHelpDamping frmHelpDamping
            {
                get
                {
                    if (m_frmHelpDamping == null || m_frmHelpDamping.IsDisposed)
                        m_frmHelpDamping = new DNV_C205_VIV.frmHelpDamping();
                    return m_frmHelpDamping;
                }
            }
        }
    }
}
