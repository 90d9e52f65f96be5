/*
 * XmlSerializer writes these values by name, not by their numbers.
 */
namespace JobManager.CmdTools
{
    /// <summary>
    /// A value not declared here deserializes only if XML holds it by name.
    /// </summary>
    public enum ObjectStatus
    {
        WIP = 0,
        PRERELEASED = 1,
        REVIEW = 2,
        APPROVED = 3,
        RELEASED = 4,
        COMPLETE = 5,
        OLD = 6,
        BLOCKED = 7,
    }

    public enum ObjectType
    {
        UGMASTER = 0,
        UGPART = 1,
    }

    public enum UGMasterType
    {
        AP = 0,
        SP = 1,
    }
}
