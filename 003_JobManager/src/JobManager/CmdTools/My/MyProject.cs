namespace JobManager.CmdTools.My
{
    /// <summary>
    /// The VB runtime's computer object, as a VB project's My.Computer gives it.
    /// </summary>
    internal static class MyProject
    {
        internal static readonly Microsoft.VisualBasic.Devices.ServerComputer Computer =
            new Microsoft.VisualBasic.Devices.ServerComputer();
    }
}
