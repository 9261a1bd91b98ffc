using System;
using System.Windows.Forms;

namespace NORMEVEX
{
    public class clsForm
    {
        /// <summary>
        /// Gives the primary screen's width and height in pixels, for forms that shrink on small
        /// screens.
        /// </summary>
        public bool GetScreenResolution(ref int rintX, ref int rintY)
        {
            bool blnReturn = true;

            try
            {
                rintX = Screen.PrimaryScreen.Bounds.Width;
                rintY = Screen.PrimaryScreen.Bounds.Height;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
