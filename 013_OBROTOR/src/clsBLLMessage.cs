namespace OBROTOR
{
    /// <summary>
    /// One message of the business layer, such as a failed validation, that callers collect in a
    /// list and show by its description.
    /// </summary>
    public class clsBLLMessage
    {
        private string mstrMessageDescription = "";

        public string MessageDescription
        {
            get { return mstrMessageDescription; }
            set { mstrMessageDescription = value; }
        }
    }
}
