namespace DraleRix.WebService.Enums
{
    /// <summary>
    /// The format asked for in a web service response.
    /// </summary>
    public enum ResponseAcceptType
    {
        JSON,
        XML
    }
}
