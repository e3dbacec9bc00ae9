using System.ComponentModel;
using MonitorServices;
using System.ServiceProcess;

namespace ralreTorService
{
    partial class ralreTor
    {
        #region Class Variables
        private System.ComponentModel.IContainer components;
        #endregion
    }
}
