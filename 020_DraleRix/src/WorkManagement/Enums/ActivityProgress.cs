/*
 * Progress stages of an activity, numbered from 1, so the default zero matches no member.
 */
namespace DraleRix.WorkManagement.Enums
{
    public enum ActivityProgress
    {
        Scheduled = 1,
        In_Progress = 2,
        On_Hold = 3,
        Waiting_On_Customer = 4,
        Waiting_On_Support = 5,
        Complete = 6,
        Assigned = 7,
    }
}
