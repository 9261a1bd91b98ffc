using System;
using System.Windows.Forms;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Tells the user that a feature is not available yet.
    /// </summary>
    public partial class clsUnderConstruction : Form
    {
        public clsUnderConstruction()
        {
            InitializeComponent();
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
