namespace VALSALOR.PlmDataEx.CheckBoxIfc
{
    /// <summary>
    /// Content of a CheckBox config file.
    /// </summary>
    public class Data_cls
    {
    }
}
