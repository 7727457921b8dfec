namespace DraleRix.WebResponse.Enums
{
    /// <summary>
    /// The HTTP method a portal upload is sent with; the member name is the method.
    /// </summary>
    public enum Action
    {
        Sync
    }
}
