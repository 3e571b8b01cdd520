/*
 * Defines eight action kinds; Empty, as value zero, is the default.
 */
namespace GALRIRIX.ReportLib.OfficeAddin
{
    public enum ActionTypes
    {
        Empty,
        Default,
        Icon,
        IconText,
        Checked,
        ComboBox,
        Menu,
        TextBox
    }
}
