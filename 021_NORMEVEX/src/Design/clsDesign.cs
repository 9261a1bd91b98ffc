using System;
using System.Linq;
using System.Windows.Forms;
using BRASAVEL;
using System.Drawing;
using GalneRen.Payroll.Enums;
using System.Security.Cryptography;

namespace NORMEVEX.Design
{
    public class clsDesign
    {
        #region Public Functions
        /// <summary>
        /// Functions to set the design for a control and parse through all controls within the passed controls. Controls are individually adjusted based on their type.
        /// </summary>
        /// <param name="vCtrl"></param>
        /// <returns></returns>
        public bool SetFormDesign(Control vCtrl)
        {
            //Return Variable
            bool blnReturn = true;
            try
            {
                //Design Individual Controls Within CTRL Including Adjusting Panel Headers Back Colours
                //Controls With Sub Controls

                foreach (Control ctlTemp in vCtrl.Controls)
                {
                    //Panel Controls Contain Sub Controls
                    if (ctlTemp.Controls.Count > 0)
                    {
                        //Adjust Individual Controls
                        AdjustFormControl(ctlTemp);

                        //Design Sub Controls
                        SetFormDesign(ctlTemp);
                    }
                    //Control Doesn't Contain Sub Controls
                    else
                    {
                        //Adjust Individual Controls
                        AdjustFormControl(ctlTemp);
                    }
                }

                //Designate Form Level Design Details
                if (vCtrl.GetType().ToString().Contains(".Forms.") && vCtrl.GetType().ToString().Contains("frm"))
                {
                    //Adjust Form Back-Colour
                    vCtrl.BackColor = ColorTranslator.FromHtml("#FFF");

                    //Adjust Form Icon
                    SetFormIcon((Form)vCtrl);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to set the form icon to the appropriate icon based on the currently selected variant
        /// </summary>
        /// <param name="vForm"></param>
        /// <returns></returns>
        public bool SetFormIcon(Form vForm)
        {
            //Return Variable
            bool blnReturn = true;
            try
            {
                //Current Variant Operation
                clsVariant objVariant = new clsVariant();

                //Determine Icon To Use
                switch (objVariant.GetVariantType())
                {
                    // The TALMEVIK variant (its Care and Enterprise editions) loads the icon file
                    // from the start-up folder. Any other variant leaves the form's icon unchanged.
                    // A missing file makes ExtractAssociatedIcon throw, and that exception reaches
                    // the caller.
                    case VariantType.TALMEVIK:
                        //Icon Location
                        Icon favicon = Icon.ExtractAssociatedIcon(Application.StartupPath + @"\QTAC.ico");

                        //Set Icon As Form Icon
                        vForm.Icon = favicon;
                        break;
                }
            }
            catch (Exception ex)
            {
                // The false result is never returned, because the exception is rethrown
                // immediately after.
                blnReturn = false;
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to set the design for a KPI panel
        /// </summary>
        /// <param name="vCtrl"></param>
        /// <returns></returns>
        public bool SetKPIPanelDesign(Control vCtrl)
        {
            //Return Variable
            bool blnReturn = true;
            try
            {
                //Variable To Determine Control Type
                string strControlType = "";

                //Design Individual Controls Within CTRL Including Adjusting Panel Headers Back Colours
                //Controls With Sub Controls

                //Iterate Through Controls
                foreach (Control ctlTemp in vCtrl.Controls)
                {
                    //Determine Control Type
                    strControlType = ctlTemp.GetType().ToString().Split('.').Last();

                    //Check Control Type
                    if (strControlType == "Label")
                    {
                        // Only direct-child labels and buttons of the KPI panel are styled, and
                        // nested containers are not walked.
                        AdjustKPIPanelLabel(ctlTemp);
                    }
                    else if (strControlType == "Button")
                    {
                        AdjustKPIPanelButton(ctlTemp);
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to set the design for a tab panel
        /// </summary>
        /// <param name="vCtrl"></param>
        /// <returns></returns>
        public bool SetTabPanelDesign(Control vCtrl)
        {
            //Return Variable
            bool blnReturn = true;
            try
            {
                //Variable To Determine Control Type
                string strControlType = "";

                //Design Individual Controls Within CTRL Including Adjusting Panel Headers Back Colours
                //Controls With Sub Controls

                //Iterate Through Controls
                foreach (Control ctlTemp in vCtrl.Controls)
                {
                    //Determine Control Type
                    strControlType = ctlTemp.GetType().ToString().Split('.').Last();

                    //Check Control Type
                    if (strControlType == "Button")
                    {
                        // Only direct-child buttons are styled, and a Tag containing neither
                        // "tabactive" nor "tabselected" keeps its design-time look.
                        AdjustTabPanelButton(ctlTemp);
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to set the design for a paging panel
        /// </summary>
        /// <param name="vCtrl"></param>
        /// <returns></returns>
        public bool SetPagingPanelDesign(Control vCtrl)
        {
            //Return Variable
            bool blnReturn = true;
            try
            {
                //Variable To Determine Control Type
                string strControlType = "";

                //Design Individual Controls Within CTRL Including Adjusting Panel Headers Back Colours
                //Controls With Sub Controls

                //Iterate Through Controls
                foreach (Control ctlTemp in vCtrl.Controls)
                {
                    //Determine Control Type
                    strControlType = ctlTemp.GetType().ToString().Split('.').Last();

                    //Check Control Type
                    if (strControlType == "Button")
                    {
                        // Only direct-child buttons are restyled. Deeper children keep their
                        // current look.
                        AdjustPagingPanelButton(ctlTemp);
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        #endregion

        #region Private Functions
        /// <summary>
        /// Function to set the design for a control. The passed control is checked against the necessary formats to determine it's designed format, and set the colours and fonts appropriately
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool AdjustFormControl(Control vctrl)
        {
            //Return Variable
            bool blnReturn = true;
            try
            {
                //Variable To Determine Control Type
                string strControlType = vctrl.GetType().ToString().Split('.').Last();

                //Check Control Type
                if (strControlType == "Panel")
                {
                    AdjustFormPanel(vctrl);
                }
                //Adjust Label
                else if (strControlType == "Label")
                {
                    AdjustFormLabel(vctrl);
                }
                //Adjust Button
                else if (strControlType == "Button")
                {
                    AdjustFormButton(vctrl);
                }
                //Adjust Combo
                else if (strControlType == "ComboBox")
                {
                    AdjustFormCombo(vctrl);
                }
                //Adjust DataGridView
                else if (strControlType == "DataGridView")
                {
                    AdjustFormDataGridView(vctrl);
                }
                //Adjust TextBox
                else if (strControlType == "TextBox")
                {
                    AdjustFormTextBox(vctrl);
                }
                //Adjust MaskedTextBox
                else if (strControlType == "MaskedTextBox")
                {
                    AdjustFormMaskedTextBox(vctrl);
                }
                //Adjust CheckBox
                else if (strControlType == "CheckBox")
                {
                    AdjustFormCheckBox(vctrl);
                }
                //Adjust RadioButton
                else if (strControlType == "RadioButton")
                {
                    AdjustFormRadioButton(vctrl);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        private bool AdjustFormPanel(Control vctrl)
        {
            //Return Variable
            bool blnReturn = true;

            //Cast Passed Control to Type Panel
            Panel pnlTemp = (Panel)vctrl;

            try
            {
                //Check If Panel Is Header Panel
                if (pnlTemp.Name.ToLower().Contains("pnlheader"))
                {
                    pnlTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                    pnlTemp.Height = 80;
                }
                //Check If Panel Is Footer Panel
                else if (pnlTemp.Name.ToLower().Contains("pnlfooter"))
                {
                    pnlTemp.BackColor = ColorTranslator.FromHtml("#F5F5F5");
                    pnlTemp.Height = 80;
                }
                //Check If Panel Tag Contains Design Specific Text
                else if (pnlTemp.Tag != null)
                {
                    //Check If Horizontal Rule
                    if (pnlTemp.Tag.ToString().ToLower().Contains("horizontalrule"))
                    {
                        pnlTemp.BackColor = ColorTranslator.FromHtml("#d3d3d3");
                        // A horizontal rule is forced to 1 pixel high whatever height it was
                        // designed with.
                        pnlTemp.Height = 1;
                    }

                    //Check If Highlighted
                    else if (pnlTemp.Tag.ToString().ToLower().Contains("highlighted"))
                    {
                        pnlTemp.BackColor = ColorTranslator.FromHtml("#EEEEEE");
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a label before it is displayed on a form
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool AdjustFormLabel(Control vctrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type Label
            Label lblTemp = (Label)vctrl;
            try
            {
                //Adjust Label According To Tag
                //Header Title
                if (lblTemp.Tag != null)
                {
                    //If Validation Header Title
                    if (lblTemp.Tag.ToString().ToLower().Contains("headertitle"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                                System.Drawing.FontStyle.Regular);
                    }
                    else if (lblTemp.Tag.ToString().ToLower().Contains("headersubtitle"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 11F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //KPI Panel Label
                    //KPI Selected Panel Label
                    else if (lblTemp.Tag.ToString().ToLower().Contains("kpilabelselected"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#FFFFFF");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                                System.Drawing.FontStyle.Regular);
                        lblTemp.Image = Design.Resource1.Circle_Purple;
                    }
                    //KPI Active Panel Label
                    else if (lblTemp.Tag.ToString().ToLower().Contains("kpilabelactive"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#842D91");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                                System.Drawing.FontStyle.Regular);
                        lblTemp.Image = Design.Resource1.Circle_Purple_Empty;
                    }
                    //KPI Warning Panel Label Label
                    //KPI Warning Selected Panel Label
                    else if (lblTemp.Tag.ToString().ToLower().Contains("kpilabelwarningselected"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#FFFFFF");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                                System.Drawing.FontStyle.Regular);
                        lblTemp.Image = Design.Resource1.Circle_Red;
                    }
                    //KPI Warning Panel Label
                    else if (lblTemp.Tag.ToString().ToLower().Contains("kpilabelwarning"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#EE1111");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                                System.Drawing.FontStyle.Regular);
                        lblTemp.Image = Design.Resource1.Circle_Red_Empty;
                    }
                    //Heading Style 1
                    else if (lblTemp.Tag.ToString().ToLower().Contains("h1"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 2
                    else if (lblTemp.Tag.ToString().ToLower().Contains("h2"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 17F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 3
                    else if (lblTemp.Tag.ToString().ToLower().Contains("h3"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 15F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 4
                    else if (lblTemp.Tag.ToString().ToLower().Contains("h4"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 13F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 5
                    else if (lblTemp.Tag.ToString().ToLower().Contains("h5"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 6
                    else if (lblTemp.Tag.ToString().ToLower().Contains("h6"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Control Title Bold
                    else if (lblTemp.Tag.ToString().ToLower().Contains("controltitlebold"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 11F,
                               System.Drawing.FontStyle.Bold);
                    }
                    //Control Title
                    else if (lblTemp.Tag.ToString().ToLower().Contains("controltitle"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 11F,
                               System.Drawing.FontStyle.Regular);
                    }

                    //Calendar Label Warning
                    else if (lblTemp.Tag.ToString().ToLower().Contains("calendarlabelwarning"))
                    {
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#EE1111");
                    }
                    //No Style
                    else if (lblTemp.Tag.ToString().ToLower().Contains("nostyle"))
                    {
                        //Do Nothing
                    }
                }
                else
                {
                    //Adjust Label Back Colour
                    lblTemp.ForeColor = ColorTranslator.FromHtml("#404040");

                    //Adjust Label Font
                    lblTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                            System.Drawing.FontStyle.Regular);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a KPI Panel label
        /// </summary>
        /// <param name="vCtrl"></param>
        /// <returns></returns>
        private bool AdjustKPIPanelLabel(Control vCtrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type Label
            Label lblTemp = (Label)vCtrl;
            try
            {
                //Check If Label Has Tag
                if (lblTemp.Tag != null)
                {
                    //Check If Selected
                    if (lblTemp.Tag.ToString().ToLower().Equals("kpilabelselected"))
                    {
                        //Adjust Label Back Colour
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#FFFFFF");

                        //Adjust Label Font
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                                System.Drawing.FontStyle.Regular);

                        //Set Label Image
                        lblTemp.Image = Resource1.Circle_Purple;
                    }
                    //Check If Active
                    else if (lblTemp.Tag.ToString().ToLower().Equals("kpilabelactive"))
                    {
                        //Adjust Label Back Colour
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#842D91");

                        //Adjust Label Font
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                                System.Drawing.FontStyle.Regular);

                        //Set Label Image
                        lblTemp.Image = Resource1.Circle_Purple_Empty;
                    }
                    //Check If Warning
                    else if (lblTemp.Tag.ToString().ToLower().Equals("kpilabelwarning"))
                    {
                        //Adjust Label Back Colour
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#EE1111");

                        //Adjust Label Font
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                                System.Drawing.FontStyle.Regular);

                        //Set Label Image
                        lblTemp.Image = Resource1.Circle_Red_Empty;
                    }
                    //Check If Warning Selected
                    else if (lblTemp.Tag.ToString().ToLower().Equals("kpilabelwarningselected"))
                    {
                        //Adjust Label Back Colour
                        lblTemp.ForeColor = ColorTranslator.FromHtml("#FFFFFF");

                        //Adjust Label Font
                        lblTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                                System.Drawing.FontStyle.Regular);

                        //Set Label Image
                        lblTemp.Image = Resource1.Circle_Red;
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a KPI Panel button
        /// </summary>
        /// <param name="vCtrl"></param>
        /// <returns></returns>
        private bool AdjustKPIPanelButton(Control vCtrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type Button
            Button cmdTemp = (Button)vCtrl;
            try
            {
                //Check If Button Has Tag
                if (cmdTemp.Tag != null)
                {
                    //Check If Main Action
                    if (cmdTemp.Tag.ToString().ToLower().Equals("kpiselected"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        // vCtrl and cmdTemp are the same control, so both assignments set one
                        // Font.
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        // The hover and pressed colours equal the back colour, so a selected KPI
                        // button does not visibly change under the mouse.
                        cmdTemp.FlatAppearance.MouseOverBackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.FlatAppearance.MouseDownBackColor = ColorTranslator.FromHtml("#842D91");
                    }
                    else if (cmdTemp.Tag.ToString().ToLower().Equals("kpiactive"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.FlatAppearance.MouseOverBackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.MouseDownBackColor = ColorTranslator.FromHtml("#FFF");
                    }
                    //Aciton Panel Button Warning Active
                    else if (cmdTemp.Tag.ToString().ToLower().Equals("kpiwarningactive"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#EE1111");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.FlatAppearance.MouseOverBackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.MouseDownBackColor = ColorTranslator.FromHtml("#FFF");
                    }
                    //Aciton Panel Button Warning Selected
                    else if (cmdTemp.Tag.ToString().ToLower().Equals("kpiwarningselected"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#EE1111");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.FlatAppearance.MouseOverBackColor = ColorTranslator.FromHtml("#EE1111");
                        cmdTemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#EE1111");
                        cmdTemp.FlatAppearance.MouseDownBackColor = ColorTranslator.FromHtml("#EE1111");
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        private bool AdjustTabPanelButton(Control vCtrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type Button
            Button cmdTemp = (Button)vCtrl;
            try
            {
                //Check If Button Has Tag
                if (cmdTemp.Tag != null)
                {
                    //Check If Active
                    if (cmdTemp.Tag.ToString().ToLower().Contains("tabactive"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Check If Selected
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("tabselected"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        private bool AdjustPagingPanelButton(Control vCtrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type Button
            Button cmdTemp = (Button)vCtrl;
            try
            {
                //Check If Button Has Tag
                if (cmdTemp.Tag != null)
                {
                    //Check If Active Enabled
                    if (cmdTemp.Tag.ToString().ToLower().Contains("pagingenabled"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Check If Active Disabled
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("pagingdisabled"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Check If Selected
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("pageselected"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Check If Active
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("pageactive"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vCtrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        // The border is set to white, the same as the back colour, so an active
                        // page button shows no visible outline despite its border size of 1.
                        cmdTemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#FFF");
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a Form Button
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool AdjustFormButton(Control vctrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type Button
            Button cmdTemp = (Button)vctrl;
            try
            {
                //Check If Button Has Tag
                if (cmdTemp.Tag != null)
                {
                    //Check If Main Action
                    if (cmdTemp.Tag.ToString().ToLower().Contains("mainaction"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }

                    //Check If Sidebar Action
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("sidebaraction"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.FlatAppearance.BorderColor = System.Drawing.Color.White;
                        cmdTemp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White;
                        cmdTemp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White;
                        cmdTemp.UseVisualStyleBackColor = false;
                        // Sidebar buttons show a highlight image on hover and drop it on leave.
                        // The hover and pressed back colours are white so the flat button does not
                        // darken.
                        cmdTemp.MouseEnter += new System.EventHandler(this.AdjustButtonSideBarActionOnRollover);
                        cmdTemp.MouseLeave += new System.EventHandler(this.AdjustButtonSideBarActionOnLeave);
                    }
                    //Check If Sub Action
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("subaction"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.FlatAppearance.BorderSize = 1;

                        //Adjust Font Size If Button Is Small
                        if (cmdTemp.Height < 40)
                        {
                            vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                    System.Drawing.FontStyle.Regular);
                        }
                        else
                        {
                            vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                    System.Drawing.FontStyle.Regular);
                        }

                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        // The rollover handlers change only the fore colour and border. The back
                        // colour stays white, so the hover look depends on those two alone.
                        cmdTemp.MouseEnter += new System.EventHandler(this.AdjustButtonSubActionOnRollover);
                        cmdTemp.MouseLeave += new System.EventHandler(this.AdjustButtonSubActionOnLeave);
                    }
                    //Check If Warning Action
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("warningaction"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FF9900");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        //Adjust Font Size If Button Is Small
                        if (cmdTemp.Height < 40)
                        {
                            vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                    System.Drawing.FontStyle.Regular);
                        }
                        else
                        {
                            vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                    System.Drawing.FontStyle.Regular);
                        }

                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.MouseEnter += new System.EventHandler(this.AdjustButtonWarningSubActionOnRollover);
                        cmdTemp.MouseLeave += new System.EventHandler(this.AdjustButtonWarningSubActionOnLeave);
                    }
                    //Check If Header Action
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("headeraction"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Check If Cancel Action
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("cancelaction"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        //Adjust Font Size If Button Is Small
                        if (cmdTemp.Height < 40)
                        {
                            vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                    System.Drawing.FontStyle.Regular);
                        }
                        else
                        {
                            vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                    System.Drawing.FontStyle.Regular);
                        }
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.MouseEnter += new System.EventHandler(this.AdjustButtonCancelActionOnRollover);
                        cmdTemp.MouseLeave += new System.EventHandler(this.AdjustButtonCancelActionOnLeave);
                    }
                    //KPI Panel Buttons
                    //KPI Selected Panel Button
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("kpiselected"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.FlatAppearance.MouseOverBackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.FlatAppearance.MouseDownBackColor = ColorTranslator.FromHtml("#842D91");
                    }
                    //KPI Active Panel Button
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("kpiactive"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.FlatAppearance.MouseOverBackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.MouseDownBackColor = ColorTranslator.FromHtml("#FFF");
                    }
                    //Aciton Panel Button Warning Active
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("kpiwarningactive"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#EE1111");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.FlatAppearance.MouseOverBackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.MouseDownBackColor = ColorTranslator.FromHtml("#FFF");
                    }
                    //Aciton Panel Button Warning Selected
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("kpiwarningselected"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#EE1111");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.FlatAppearance.MouseOverBackColor = ColorTranslator.FromHtml("#EE1111");
                        cmdTemp.FlatAppearance.MouseDownBackColor = ColorTranslator.FromHtml("#EE1111");
                    }
                    //Aciton Panel Button KPI Warning
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("kpiwarning"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#EE1111");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.MouseEnter += new System.EventHandler(this.AdjustButtonKPIWarningOnRollover);
                        cmdTemp.MouseLeave += new System.EventHandler(this.AdjustButtonKPIWarningOnLeave);
                    }
                    //Tab Panel Buttons
                    //Check If Active
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("tabactive"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("tabselected"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Default Tab
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("tab"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                        cmdTemp.MouseEnter += new System.EventHandler(this.AdjustButtonCancelActionOnRollover);
                        cmdTemp.MouseLeave += new System.EventHandler(this.AdjustButtonCancelActionOnLeave);
                    }
                    //Paging Panel Buttons
                    //Check If Active Enabled
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("pagingenabled"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Check If Active Disabled
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("pagingdisabled"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#842D91");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Check If Selected
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("pageselected"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Check If Active
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("pageactive"))
                    {
                        //Set Colours
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#448EEF");
                        cmdTemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.FlatAppearance.BorderSize = 1;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.UseVisualStyleBackColor = false;
                    }
                    //Absence Calendar Dates
                    else if (cmdTemp.Tag.ToString().ToLower().Contains("absence"))
                    {
                        //Adjust Default Values
                        cmdTemp.BackColor = ColorTranslator.FromHtml("#FFF");
                        cmdTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        cmdTemp.FlatAppearance.BorderSize = 0;
                        vctrl.Font = cmdTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                                System.Drawing.FontStyle.Regular);
                        cmdTemp.FlatStyle = FlatStyle.Flat;
                        cmdTemp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White;
                        cmdTemp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White;

                        //Adjust Text Alignment
                        cmdTemp.TextAlign = ContentAlignment.MiddleRight;

                        //Adjust Border Of Selection
                        //Add Click Event
                        cmdTemp.Click += new System.EventHandler(this.AdjustTextBorder);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a Form Combo
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool AdjustFormCombo(Control vctrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type Combo
            ComboBox cboTemp = (ComboBox)vctrl;
            try
            {
                //Default Combo Design
                cboTemp.ForeColor = System.Drawing.ColorTranslator.FromHtml("#404040");
                // FormattingEnabled is switched on for every combo, so the font choice below is
                // the only difference between tagged and untagged combos.
                cboTemp.FormattingEnabled = true;

                //Check For Additional Combo Specific Designs
                if (cboTemp.Tag != null)
                {
                    //Adjust Small Combo
                    if (cboTemp.Tag.ToString() == "SCBO")
                    {
                        cboTemp.Font = new System.Drawing.Font("Segoe UI", 9F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Adjust Large Combo
                    else if (cboTemp.Tag.ToString() == "LCBO")
                    {
                        cboTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                              System.Drawing.FontStyle.Regular);
                    }
                }
                else
                {
                    cboTemp.Font = new System.Drawing.Font("Segoe UI", 11F,
                              System.Drawing.FontStyle.Regular);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a Grid control
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool AdjustFormDataGridView(Control vctrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type GRID
            DataGridView Grid = (DataGridView)vctrl;
            try
            {
                //Global Grid Colour Settings
                Grid.AllowUserToAddRows = false;
                Grid.AllowUserToDeleteRows = false;
                Grid.AllowUserToResizeRows = false;
                Grid.AlternatingRowsDefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FCFCFC");
                Grid.AlternatingRowsDefaultCellStyle.ForeColor = ColorTranslator.FromHtml("#404040");
                Grid.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FFF");
                Grid.DefaultCellStyle.ForeColor = ColorTranslator.FromHtml("#404040");
                Grid.DefaultCellStyle.Font = new System.Drawing.Font("Segoe UI", 10F,
                               System.Drawing.FontStyle.Regular);
                Grid.EnableHeadersVisualStyles = false;
                Grid.ReadOnly = false;
                Grid.RowHeadersVisible = false;
                Grid.RowsDefaultCellStyle.Font = new System.Drawing.Font("Segoe UI", 10F,
                              System.Drawing.FontStyle.Regular);
                Grid.RowsDefaultCellStyle.ForeColor = ColorTranslator.FromHtml("#404040");
                Grid.RowsDefaultCellStyle.Padding = new System.Windows.Forms.Padding(5);
                Grid.RowTemplate.DividerHeight = 1;
                Grid.RowTemplate.Height = 50;
                // With scrollbars removed, the grid must be sized by its container to show every
                // row.
                Grid.ScrollBars = ScrollBars.None;
                Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect;

                // Rows size to their content and columns fill the width, so the column widths set
                // in the designer are overridden.
                Grid.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells;
                Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
                Grid.BackgroundColor = ColorTranslator.FromHtml("#FFF");
                Grid.BorderStyle = System.Windows.Forms.BorderStyle.None;
                Grid.CellBorderStyle = DataGridViewCellBorderStyle.None;
                Grid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single;
                Grid.ColumnHeadersDefaultCellStyle.BackColor = ColorTranslator.FromHtml("#F5F5F5");
                Grid.ColumnHeadersDefaultCellStyle.ForeColor = ColorTranslator.FromHtml("#404040");
                Grid.ColumnHeadersDefaultCellStyle.Font = new System.Drawing.Font("Segoe UI", 10F,
                               System.Drawing.FontStyle.Regular);
                Grid.ColumnHeadersHeight = 32;
                Grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;

                //Determine If Multi Selct
                if (Grid.MultiSelect)
                {
                    //Setup Multi Select Colour Settings
                    Grid.RowsDefaultCellStyle.SelectionForeColor = ColorTranslator.FromHtml("#646464");
                    // Both normal and alternating rows get a transparent selection back colour, so
                    // row striping stays visible under the selection.
                    Grid.RowsDefaultCellStyle.SelectionBackColor = System.Drawing.Color.Transparent;
                    Grid.AlternatingRowsDefaultCellStyle.SelectionBackColor = System.Drawing.Color.Transparent;
                }
                else
                {
                    //Setup None Multi Colour Settings
                    Grid.RowsDefaultCellStyle.SelectionForeColor = System.Drawing.Color.White;
                    Grid.RowsDefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.ControlDark;
                    Grid.AlternatingRowsDefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.ControlDark;
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a checkbox before it is displayed on a form
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool AdjustFormCheckBox(Control vctrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type CheckBox
            CheckBox chkTemp = (CheckBox)vctrl;
            try
            {
                //Adjust CheckBox According To Tag
                //Control Title
                if (chkTemp.Tag != null)
                {
                    //Heading Style 1
                    if (chkTemp.Tag.ToString().ToLower().Contains("h1"))
                    {
                        chkTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        chkTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 2
                    else if (chkTemp.Tag.ToString().ToLower().Contains("h2"))
                    {
                        chkTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        chkTemp.Font = new System.Drawing.Font("Segoe UI", 17F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 3
                    else if (chkTemp.Tag.ToString().ToLower().Contains("h3"))
                    {
                        chkTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        chkTemp.Font = new System.Drawing.Font("Segoe UI", 15F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 4
                    else if (chkTemp.Tag.ToString().ToLower().Contains("h4"))
                    {
                        chkTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        chkTemp.Font = new System.Drawing.Font("Segoe UI", 13F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 5
                    else if (chkTemp.Tag.ToString().ToLower().Contains("h5"))
                    {
                        chkTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        chkTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 6
                    else if (chkTemp.Tag.ToString().ToLower().Contains("h6"))
                    {
                        chkTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        chkTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //No Style
                    else if (chkTemp.Tag.ToString().ToLower().Contains("nostyle"))
                    {
                        //Do Nothing
                    }
                }
                else
                {
                    //Adjust CheckBox Fore Colour
                    chkTemp.ForeColor = ColorTranslator.FromHtml("#404040");

                    //Adjust CheckBox Font
                    chkTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                            System.Drawing.FontStyle.Regular);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a radiobutton before it is displayed on a form
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool AdjustFormRadioButton(Control vctrl)
        {
            //Returns The Status Of The Method
            bool blnReturn = true;

            //Cast Passed Control to Type RadioButton
            RadioButton radTemp = (RadioButton)vctrl;
            try
            {
                //Adjust RadioButton According To Tag
                //Control Title
                if (radTemp.Tag != null)
                {
                    //Heading Style 1
                    if (radTemp.Tag.ToString().ToLower().Contains("h1"))
                    {
                        radTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        radTemp.Font = new System.Drawing.Font("Segoe UI", 19F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 2
                    else if (radTemp.Tag.ToString().ToLower().Contains("h2"))
                    {
                        radTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        radTemp.Font = new System.Drawing.Font("Segoe UI", 17F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 3
                    else if (radTemp.Tag.ToString().ToLower().Contains("h3"))
                    {
                        radTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        radTemp.Font = new System.Drawing.Font("Segoe UI", 15F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 4
                    else if (radTemp.Tag.ToString().ToLower().Contains("h4"))
                    {
                        radTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        radTemp.Font = new System.Drawing.Font("Segoe UI", 13F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 5
                    else if (radTemp.Tag.ToString().ToLower().Contains("h5"))
                    {
                        radTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        radTemp.Font = new System.Drawing.Font("Segoe UI", 12F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //Heading Style 6
                    else if (radTemp.Tag.ToString().ToLower().Contains("h6"))
                    {
                        radTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                        radTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                               System.Drawing.FontStyle.Regular);
                    }
                    //No Style
                    else if (radTemp.Tag.ToString().ToLower().Contains("nostyle"))
                    {
                        //Do Nothing
                    }
                    //Default RadioButton
                    else
                    {
                        //Adjust RadioButton Fore Colour
                        radTemp.ForeColor = ColorTranslator.FromHtml("#404040");

                        //Adjust RadioButton Font
                        radTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                                System.Drawing.FontStyle.Regular);
                    }
                }
                else
                {
                    //Adjust RadioButton Fore Colour
                    radTemp.ForeColor = ColorTranslator.FromHtml("#404040");

                    //Adjust RadioButton Font
                    radTemp.Font = new System.Drawing.Font("Segoe UI", 10F,
                            System.Drawing.FontStyle.Regular);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a textbox before it is displayed on a form
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool AdjustFormTextBox(Control vctrl)
        {
            //Return Variable
            bool blnReturn = true;

            //Cast Along With RW Check Against Passed Control
            TextBox txtTemp = (TextBox)vctrl;
            // The current back colour is kept so that a calendar Tag with no number leaves the box
            // unchanged.
            Color colTemp = txtTemp.BackColor;
            try
            {
                //Add Event Related Control, See Lightweight Tag Function Descriptions
                if (vctrl.Tag != null)
                {
                    //Select All Control Content When TextBox Control Entered
                    txtTemp.Enter += new System.EventHandler(this.SelectAllText);

                    //Check For Additional Validation Formats
                    //Update On Leave Validation
                    if (vctrl.Tag.ToString().ToLower().Contains("!"))
                    {
                        // The leave handler is attached for a "!" anywhere in the Tag, whereas
                        // ValidateControl only treats a leading "!" as required.
                        txtTemp.Leave += new System.EventHandler(this.AdjustTextValidationOnLeave);
                    }

                    //Check For Specific Input Formats
                    //Decimal - 2 Decimal
                    if (vctrl.Tag.ToString().ToLower().Contains("_decimal"))
                    {
                        // Each matching Tag suffix adds its own KeyPress filter. Because a filter
                        // only ever sets Handled to true, combining suffixes allows only the keys
                        // that every attached filter accepts. For example, "_letter_digit" blocks
                        // letters and digits alike, leaving only control keys.
                        txtTemp.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtDecimal_KeyPress);
                    }
                    //Letter
                    if (vctrl.Tag.ToString().ToLower().Contains("_letter"))
                    {
                        txtTemp.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtLetter_KeyPress);
                    }
                    //Digit - Integer
                    if (vctrl.Tag.ToString().ToLower().Contains("_digit"))
                    {
                        txtTemp.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtDigit_KeyPress);
                    }
                    //Alpha Numeric
                    if (vctrl.Tag.ToString().ToLower().Contains("_alphanumeric"))
                    {
                        txtTemp.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtAlphaNumeric_KeyPress);
                    }
                    //Upper Alpha Numeric
                    if (vctrl.Tag.ToString().ToLower().Contains("_convertupperalphanumeric"))
                    {
                        txtTemp.CharacterCasing = CharacterCasing.Upper;
                        txtTemp.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtAlphaNumeric_KeyPress);
                    }
                    // "_convertupperalphanumeric" does not contain "_upperalphanumeric", because
                    // the underscore sits before "convert". Each of the two spellings therefore
                    // attaches its own filter once.
                    if (vctrl.Tag.ToString().ToLower().Contains("_upperalphanumeric"))
                    {
                        txtTemp.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtUpperAlphaNumeric_KeyPress);
                    }
                    //Lower Alpha Numeric
                    if (vctrl.Tag.ToString().ToLower().Contains("_loweralphanumeric"))
                    {
                        txtTemp.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtLowerAlphaNumeric_KeyPress);
                    }
                    //Check If Calendar
                    if (vctrl.Tag.ToString().ToLower().Contains("calendar"))
                    {
                        //Process Calendar And Adjust Colours Accordingly
                        if (ReturnCalendarColour((string)vctrl.Tag, ref colTemp))
                        {
                            txtTemp.BackColor = colTemp;
                        }
                    }
                }
                //Adjust TextBox
                txtTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                // The colour and font are applied to every TextBox, tagged or not, after the
                // Tag-driven handlers have been attached.
                txtTemp.Font = new Font(new FontFamily("Segoe UI"), 11);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust the design for a maskedtextbox before it is displayed on a form
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        private bool AdjustFormMaskedTextBox(Control vctrl)
        {
            //Return Variable
            bool blnReturn = true;

            //Cast Along With RW Check Against Passed Control
            MaskedTextBox txtTemp = (MaskedTextBox)vctrl;
            // colTemp is captured but never applied, so masked boxes get no calendar colouring.
            Color colTemp = txtTemp.BackColor;
            try
            {
                //Adjust TextBox
                txtTemp.ForeColor = ColorTranslator.FromHtml("#404040");
                txtTemp.Font = new Font(new FontFamily("Segoe UI"), 11);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to return the calendar colour against the tag
        /// </summary>
        /// <param name="vstrTag"></param>
        /// <returns></returns>
        public bool ReturnCalendarColour(string vstrTag, ref Color rcolReturn)
        {
            //Return Variable
            bool blnReturn = true;

            //Check Tag In Combination With Process Type To Identify Correct Colour To Return
            //Calendar 01
            if (vstrTag.ToString().ToLower().Contains("calendar01"))
            {
                rcolReturn = clsCalendar.colCalendar01;
            }
            //Calendar 02
            else if (vstrTag.ToString().ToLower().Contains("calendar02"))
            {
                rcolReturn = clsCalendar.colCalendar02;
            }
            //Calendar 03
            else if (vstrTag.ToString().ToLower().Contains("calendar03"))
            {
                rcolReturn = clsCalendar.colCalendar03;
            }
            //Calendar 04
            else if (vstrTag.ToString().ToLower().Contains("calendar04"))
            {
                rcolReturn = clsCalendar.colCalendar04;
            }
            //Calendar 05
            else if (vstrTag.ToString().ToLower().Contains("calendar05"))
            {
                rcolReturn = clsCalendar.colCalendar05;
            }
            //Calendar 06
            else if (vstrTag.ToString().ToLower().Contains("calendar06"))
            {
                rcolReturn = clsCalendar.colCalendar06;
            }
            //Calendar 07
            else if (vstrTag.ToString().ToLower().Contains("calendar07"))
            {
                rcolReturn = clsCalendar.colCalendar07;
            }
            //Calendar 08
            else if (vstrTag.ToString().ToLower().Contains("calendar08"))
            {
                rcolReturn = clsCalendar.colCalendar08;
            }
            //Calendar 09
            else if (vstrTag.ToString().ToLower().Contains("calendar09"))
            {
                rcolReturn = clsCalendar.colCalendar09;
            }
            //Calendar 10
            else if (vstrTag.ToString().ToLower().Contains("calendar10"))
            {
                rcolReturn = clsCalendar.colCalendar10;
            }
            else
            {
                blnReturn = false;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to return the calendar colour against the absence type
        /// </summary>
        /// <param name="venmAbsenceType"></param>
        /// <returns></returns>
        public bool ReturnCalendarColour(AbsenceType venmAbsenceType, ref Color rcolReturn)
        {
            //Return Variable
            bool blnReturn = true;

            //Check Absence Type To Identify Correct Colour To Return
            switch (venmAbsenceType)
            {
                // Holiday returns false with the colour unchanged, so holiday dates keep their
                // default appearance.
                case AbsenceType.HolidayDays:
                    blnReturn = false;
                    break;
                case AbsenceType.SickPay:
                    rcolReturn = clsCalendar.colCalendar01;
                    break;
                case AbsenceType.Sickness_SSP:
                    rcolReturn = clsCalendar.colCalendar02;
                    break;
                case AbsenceType.MaternityPay:
                    rcolReturn = clsCalendar.colCalendar03;
                    break;
                case AbsenceType.PaternityPay:
                    rcolReturn = clsCalendar.colCalendar04;
                    break;
                case AbsenceType.AdoptionPay:
                    rcolReturn = clsCalendar.colCalendar05;
                    break;
                // Statutory, enhanced and company maternity all share calendar colour 06, so they
                // cannot be told apart by colour.
                case AbsenceType.StatutoryMaternity:
                    rcolReturn = clsCalendar.colCalendar06;
                    break;
                case AbsenceType.EnhancedMaternity:
                    rcolReturn = clsCalendar.colCalendar06;
                    break;
                case AbsenceType.CompanyMaternity:
                    rcolReturn = clsCalendar.colCalendar06;
                    break;
                case AbsenceType.OccupationalPension:
                    rcolReturn = clsCalendar.colCalendar07;
                    break;
                case AbsenceType.RoadTrafficAccident:
                    rcolReturn = clsCalendar.colCalendar08;
                    break;
                case AbsenceType.IndustrialAccident:
                    rcolReturn = clsCalendar.colCalendar09;
                    break;
                case AbsenceType.DomesFatality:
                    rcolReturn = clsCalendar.colCalendar10;
                    break;
                // Any other absence type returns false and leaves the passed colour untouched.
                default:
                    blnReturn = false;
                    break;
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust a given datagridviews colours to remove selection highlighting through the rows and cells
        /// </summary>
        /// <param name="vdgv"></param>
        /// <returns></returns>
        public bool AdjustDataGridViewToNoSelection(DataGridView vdgv)
        {
            //Return Variable
            bool blnreturn = true;

            //Adjust Datagridview
            vdgv.AlternatingRowsDefaultCellStyle.BackColor = Color.White;
            // Alternating rows are made white like the other rows, and selection colours match the
            // normal ones, so selected rows look unselected. The alternating selection colour is
            // made white as well.
            vdgv.AlternatingRowsDefaultCellStyle.ForeColor = ColorTranslator.FromHtml("#404040");
            vdgv.AlternatingRowsDefaultCellStyle.SelectionBackColor = Color.White;
            vdgv.RowsDefaultCellStyle.SelectionBackColor = Color.White;
            vdgv.RowsDefaultCellStyle.SelectionForeColor = ColorTranslator.FromHtml("#404040");

            //Return State Of Function
            return blnreturn;
        }
        /// <summary>
        /// Function to validate controls based on its inital desing ruling. If the control break one of its design rule, it will set its background colour to warning colours.
        /// </summary>
        /// <param name="vctrl"></param>
        /// <returns></returns>
        public bool ValidateControl(Control vctrl)
        {
            //Return Variable
            bool blnReturn = true;

            //Check All TextBox Controls With Tag
            foreach (Control ctlTemp in vctrl.Controls)
            {
                //Check For Control With TextBox Inherit
                if (((ctlTemp is TextBox) || (ctlTemp is MaskedTextBox)) && (ctlTemp.Tag != null))
                {
                    //Check For !
                    if ((ctlTemp.Tag.ToString().StartsWith("!")) && (ctlTemp.Enabled) && (ctlTemp.Visible))
                    {
                        //Check Control Content
                        if (ctlTemp is TextBox)
                        {
                            // An empty TextBox is flagged with the light red warning colour. A box
                            // containing only spaces counts as filled here, because the TextBox
                            // text is not trimmed.
                            if (ctlTemp.Text == "")
                            {
                                //Set RT To False
                                blnReturn = false;

                                //Adjust Back Colour
                                ctlTemp.BackColor = System.Drawing.Color.FromArgb(253, 209, 209);
                            }
                            else
                            {
                                //Adjust Back Colour
                                ctlTemp.BackColor = Color.White;
                            }
                        }
                        else if (ctlTemp is MaskedTextBox)
                        {
                            // With the "##/##/####" mask that ClearControls applies, an untouched
                            // box reads "  /  /" with the literals included. After Trim it becomes
                            // "/  /", so this test treats a date with no digits typed as empty. A
                            // partly typed date such as "12/  /" passes as filled.
                            if (ctlTemp.Text.Trim() == "/  /")
                            {
                                //Set RT To False
                                blnReturn = false;

                                //Adjust Back Colour
                                ctlTemp.BackColor = System.Drawing.Color.FromArgb(253, 209, 209);
                            }
                            else
                            {
                                //Adjust Back Colour
                                ctlTemp.BackColor = Color.White;
                            }
                        }

                    }
                }
            }
            //Return Validation
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust a form button to a sub action rollover format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonSubActionOnRollover(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            cmdtemp.ForeColor = ColorTranslator.FromHtml("#FFF");

            //Set Border
            cmdtemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#448EEF");
        }
        /// <summary>
        /// Function to restore a form button to its sub action format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonSubActionOnLeave(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            cmdtemp.ForeColor = ColorTranslator.FromHtml("#448EEF");
        }
        /// <summary>
        /// Function to adjust a form button to a warning action rollover format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonWarningSubActionOnRollover(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            cmdtemp.ForeColor = ColorTranslator.FromHtml("#FFF");

            //Set Border
            cmdtemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#FF9900");
        }
        /// <summary>
        /// Function to restore a form button to its warning action format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonWarningSubActionOnLeave(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            cmdtemp.ForeColor = ColorTranslator.FromHtml("#FF9900");
        }
        /// <summary>
        /// Function to adjust a form button to a sidebar rollover format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonSideBarActionOnRollover(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            //Update Image
            cmdtemp.Image = Resource1.Button_Side_Highlight_Blue;
            // The highlight image is aligned to the right so it does not cover the left-aligned
            // caption. On leave the image is cleared to null rather than restored, so a sidebar
            // button loses any image set at design time.
            cmdtemp.ImageAlign = ContentAlignment.MiddleRight;
        }
        /// <summary>
        /// Function to restore a form button from its sidebar rollover format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonSideBarActionOnLeave(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            cmdtemp.Image = null;
        }
        /// <summary>
        /// Function to adjust an absence calendar's border
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustTextBorder(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Variable To Hold Calendar Colour
            Color colTemp = cmdtemp.ForeColor;
            // Any exception is passed on to the caller rather than being handled inside the click
            // handler.
            try
            {
                //Check Colour Reference Of Calendar
                if (ReturnCalendarColour((string)cmdtemp.Tag, ref colTemp))
                {
                    //Clear Borders Of Sibling Calendars
                    ClearCalendarBorders(cmdtemp.Parent);

                    cmdtemp.FlatAppearance.BorderColor = colTemp;
                    // The border is drawn only after every sibling calendar button has been reset
                    // to a border size of 0. This means at most one absence date in the same
                    // parent shows a selection border at a time. Reversing these two steps would
                    // wipe the border that was just drawn.
                    cmdtemp.FlatAppearance.BorderSize = 2;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Function to clear all controls
        /// </summary>
        /// <param name="vCtlParent"></param>
        /// <returns></returns>
        public bool ClearControls(Control vCtlParent)
        {
            //Return Variable
            bool blnReturn = true;

            //Check Each Default Control Type And Clear Accordingly
            foreach (Control ctlTemp in vCtlParent.Controls)
            {
                //TEXTBOX
                if (ctlTemp is TextBox)
                {
                    TextBox txt = (TextBox)ctlTemp;
                    txt.Text = string.Empty;
                }
                //CHECKBOX
                else if (ctlTemp is CheckBox)
                {
                    CheckBox chk = (CheckBox)ctlTemp;
                    chk.Checked = false;
                }
                //RADIOBUTTON 
                else if (ctlTemp is RadioButton)
                {
                    RadioButton rad = (RadioButton)ctlTemp;
                    rad.Checked = false;
                }
                //DATETIMEPICKER
                else if (ctlTemp is DateTimePicker)
                {
                    DateTimePicker dtp = (DateTimePicker)ctlTemp;
                    // The picker is reset to the current date and time rather than to a blank
                    // value, because a DateTimePicker always holds a value.
                    dtp.Value = System.DateTime.Now;
                }
                //MASKEDTEXTBOX
                else if (ctlTemp is MaskedTextBox)
                {
                    MaskedTextBox mtxt = (MaskedTextBox)ctlTemp;
                    // The date mask is reapplied before the text is cleared, so the empty box
                    // reads "  /  /". That is the form ValidateControl recognises as empty.
                    mtxt.Mask = "##/##/####";
                    mtxt.Text = string.Empty;
                }
            }

            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to remove border of all Absence Calendar buttons
        /// </summary>
        /// <param name="vCtrl"></param>
        /// <returns></returns>
        public bool ClearCalendarBorders(System.Windows.Forms.Control vCtrl)
        {
            //Return Variable
            bool blnReturn = true;

            //Variable To Determine Control Type
            string strControlType = "";

            //Iterate Through Controls
            foreach (Control ctlTemp in vCtrl.Controls)
            {
                //Determine Control Type
                strControlType = ctlTemp.GetType().ToString().Split('.').Last();

                //Check Control Type
                if (strControlType == "Button")
                {
                    //Cast Temp Control To Button
                    Button cmdTemp = (Button)ctlTemp;

                    //Check If Button Has Tag
                    if (ctlTemp.Tag != null && ctlTemp.Tag.ToString().ToLower().Contains("absencecalendar"))
                    {
                        // Only buttons that are direct children of the given control, and whose
                        // Tag contains "absencecalendar", lose their border. Buttons nested
                        // deeper, or tagged with just "absence", keep whatever border they have.
                        cmdTemp.FlatAppearance.BorderSize = 0;
                    }
                }
            }


            //Return State Of Function
            return blnReturn;
        }
        /// <summary>
        /// Function to adjust a form button to cancel action style format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonCancelActionOnRollover(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            cmdtemp.ForeColor = ColorTranslator.FromHtml("#FFF");

            //Set Border
            cmdtemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#842D91");
        }
        /// <summary>
        /// Function to adjust a form button to cancel action style format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonCancelActionOnLeave(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            cmdtemp.ForeColor = ColorTranslator.FromHtml("#842D91");
        }
        /// <summary>
        /// Function to adjust a form button to kpi warning style format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonKPIWarningOnRollover(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            cmdtemp.ForeColor = ColorTranslator.FromHtml("#FFF");

            //Set Border
            cmdtemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#EE1111");

            //Set Back Colour
            cmdtemp.BackColor = ColorTranslator.FromHtml("#EE1111");
        }
        /// <summary>
        /// Function to adjust a form button to kpi warning style format
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustButtonKPIWarningOnLeave(object sender, EventArgs e)
        {
            //Cast Generic Object As Button
            Button cmdtemp = (Button)sender;

            //Adjust Format
            cmdtemp.ForeColor = ColorTranslator.FromHtml("#EE1111");

            //Set Border
            cmdtemp.FlatAppearance.BorderColor = ColorTranslator.FromHtml("#EE1111");

            //Set Back Colour
            cmdtemp.BackColor = ColorTranslator.FromHtml("#FFF");
        }
        /// <summary>
        /// Function to adjust a textbox's highlighted text to allow for fast selection during updating
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void SelectAllText(Object sender, EventArgs e)
        {
            //Cast Generic Object As TextBox
            TextBox txttemp = (TextBox)sender;

            //Select All Text
            if (txttemp.Text.Trim().Length > 0)
            {
                //Select All
                txttemp.SelectAll();
            }
        }
        /// <summary>
        /// Function to adjust a textbox's validation based upon its tag
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void AdjustTextValidationOnLeave(Object sender, EventArgs e)
        {
            //Cast Generic Object As TextBox
            TextBox txttemp = (TextBox)sender;

            //Return Variable
            string strReturn = "";
            //Check Field Mask
            if ((txttemp.Text == ""))
            {
                //Not Required
            }
            else
            {
                //Change Back To White
                txttemp.BackColor = Color.White;
            }

            //Check For Specific Mask Formats
            //Decimal
            if (txttemp.Tag.ToString().ToLower().Contains("_decimal"))
            {
                //Ensure 2 Decimal Places
                decimal decValue;
                // This runs only for Tags containing "_decimal". The Tag is read without a null
                // check, which relies on the handler being attached only when the Tag is set.
                if (txttemp.Text != "" && decimal.TryParse(txttemp.Text, out decValue))
                {
                    // The value is rewritten with exactly two decimals. For example, "12.5"
                    // becomes "12.50" and "3.456" becomes "3.46". Text that does not parse as a
                    // decimal, such as ".", is left as typed.
                    strReturn = string.Format("{0:0.00}", decValue);
                    txttemp.Text = strReturn;
                }
            }

            //Verify
            ValidateControl(((Control)sender).Parent);
        }
        /// <summary>
        /// Function to control decimal input on a textbox
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void txtDecimal_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            //Check Keys For Those Without Action
            if (!(char.IsControl(e.KeyChar) || char.IsDigit(e.KeyChar) || (e.KeyChar == '.')))
            {
                // Control characters such as Backspace stay allowed so the user can still edit.
                // Only typed keys are filtered, because pasted text does not raise KeyPress.
                e.Handled = true;
            }

            // Allow Only One .
            if ((sender as TextBox).Text.Contains(".") && e.KeyChar == '.')
            {
                // A second '.' is rejected when the box already contains one. For example, typing
                // '.' into "12.5" is blocked.
                e.Handled = true;
            }

        }
        /// <summary>
        /// Function to control letter input on a textbox
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void txtLetter_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            //Check Keys For Those Without Action
            if (!(char.IsControl(e.KeyChar) || char.IsLetter(e.KeyChar)))
            {
                // char.IsLetter accepts letters from any script, not only A to Z.
                e.Handled = true;
            }
        }
        /// <summary>
        /// Function to control digit/integer input on a textbox
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void txtDigit_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            //Check Keys For Those Without Action
            if (!(char.IsControl(e.KeyChar) || char.IsDigit(e.KeyChar)))
            {
                e.Handled = true;
            }
        }
        /// <summary>
        /// Function to control alphanumeric input on a textbox
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void txtAlphaNumeric_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            //Check Keys For Those Without Action
            if (!(char.IsControl(e.KeyChar) || char.IsDigit(e.KeyChar) || char.IsLetter(e.KeyChar)))
            {
                e.Handled = true;
            }
        }
        /// <summary>
        /// Function to control upper alphanumeric input on a textbox
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void txtUpperAlphaNumeric_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            //Check Keys For Those Without Action
            if (!(char.IsControl(e.KeyChar) || char.IsDigit(e.KeyChar) || char.IsUpper(e.KeyChar)))
            {
                // Lower-case letters are rejected rather than converted to upper case. For
                // example, typing 'a' does nothing and only 'A' is accepted.
                e.Handled = true;
            }
        }
        /// <summary>
        /// Function to control lower alphanumeric input on a textbox
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void txtLowerAlphaNumeric_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            //Check Keys For Those Without Action
            if (!(char.IsControl(e.KeyChar) || char.IsDigit(e.KeyChar) || char.IsLower(e.KeyChar)))
            {
                // Upper-case letters are rejected rather than converted, so only lower-case
                // letters, digits and control keys get through.
                e.Handled = true;
            }
        }
        #endregion
    }
}
