namespace Pridelio.Shared
{
    /// <summary>
    /// The outcome of a request to the licence service.
    /// </summary>
    public class ValidationResult
    {
        public bool Result { get; set; }

        public int ErrorCode { get; set; }

        public int ErrorSubCode { get; set; }

        public string ErrorMessage { get; set; }
    }
}
