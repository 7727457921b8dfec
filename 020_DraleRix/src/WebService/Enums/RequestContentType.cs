namespace DraleRix.WebService.Enums
{
    /// <summary>
    /// The format of a web service request's body.
    /// </summary>
    public enum RequestContentType
    {
        JSON,
        XML
    }
}
