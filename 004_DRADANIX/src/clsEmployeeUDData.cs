namespace DRADANIX
{
    /// <summary>
    /// An employee's user-defined data; the migration utility declares it and reads no field of it.
    /// </summary>
    public class clsEmployeeUDData
    {
    }
}
