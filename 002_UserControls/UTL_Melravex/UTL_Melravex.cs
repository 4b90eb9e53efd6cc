using System.Diagnostics;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace UserControls
{
    public class UTL_Melravex
    {
        [DebuggerNonUserCode]
        public UTL_Melravex()
        {
        }

        public void FNC_SEL_PRE_CTL(ref System.Windows.Forms.Control CTL)
        {
            Control parentControl;
            if (Operators.CompareString(Information.TypeName(CTL), "MelravexRadioButton", false) == 0)
                parentControl = CTL.Parent;
            else
                parentControl = CTL;
            if (Operators.CompareString(Information.TypeName(parentControl.TopLevelControl.GetNextControl(parentControl, false)), "RowTest", false) == 0)
            {
                if (Operators.CompareString(parentControl.TopLevelControl.GetNextControl(parentControl.TopLevelControl.GetNextControl(parentControl, false), false).Name, "PNL_Row", false) == 0)
                    parentControl.TopLevelControl.SelectNextControl(parentControl.TopLevelControl.GetNextControl(parentControl.TopLevelControl.GetNextControl(parentControl.TopLevelControl.GetNextControl(parentControl, false), false), false), false, true, true, true);
                else
                    parentControl.TopLevelControl.SelectNextControl(parentControl.TopLevelControl.GetNextControl(parentControl, false), false, true, true, true);
            }
            else
                parentControl.TopLevelControl.SelectNextControl(parentControl, false, true, true, true);
        }
    }
}
