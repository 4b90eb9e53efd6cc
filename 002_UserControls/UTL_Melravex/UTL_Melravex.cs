using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace UserControls
{
    public class UTL_Melravex
    {
        public void FNC_SEL_PRE_CTL(ref Control CTL)
        {
            Control parentControl;
            if (Information.TypeName(CTL) == "MelravexRadioButton")
                parentControl = CTL.Parent;
            else
                parentControl = CTL;
            if (Information.TypeName(parentControl.TopLevelControl.GetNextControl(parentControl, false)) == "RowTest")
            {
                if (parentControl.TopLevelControl.GetNextControl(parentControl.TopLevelControl.GetNextControl(parentControl, false), false).Name == "PNL_Row")
                    parentControl.TopLevelControl.SelectNextControl(parentControl.TopLevelControl.GetNextControl(parentControl.TopLevelControl.GetNextControl(parentControl.TopLevelControl.GetNextControl(parentControl, false), false), false), false, true, true, true);
                else
                    parentControl.TopLevelControl.SelectNextControl(parentControl.TopLevelControl.GetNextControl(parentControl, false), false, true, true, true);
            }
            else
                parentControl.TopLevelControl.SelectNextControl(parentControl, false, true, true, true);
        }
    }
}
