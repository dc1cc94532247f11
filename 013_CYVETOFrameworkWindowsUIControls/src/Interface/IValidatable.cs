namespace CYVETO.Framework.WindowsUI.Controls.Interface
{
    /// <summary>
    /// Define a stantard interface to notify user enter or leave value(s).
    /// </summary>
    public interface IValidatable
    {
        #region Public Properties
        
        /// <summary>
        /// Gets or sets a value indicating whether the current value of the control must entry.
        /// </summary>
        /// <value><c>true</c> if [must entry]; otherwise, <c>false</c>.</value>
        /// <returns>
        /// <c>true</c> if the current value of the control must entry; otherwise <c>false</c>. The default value is false.
        /// </returns>
        bool MustEntry { get; set; }

        /// <summary>
        /// Gets or sets a value indicating whether trim white space character before is validated.
        /// </summary>
        /// <value><c>true</c> if [true im white space]; otherwise, <c>false</c>.</value>
        /// <returns>
        /// <c>true</c> if trim white space character before is validated; otherwise <c>false</c>.
        /// The default value is false.
        /// </returns>
        bool TrimWhiteSpace { get; set; }

        /// <summary>
        /// Gets or sets the message displayed to notify the value is not valid.
        /// </summary>
        /// <value>The validate failed message.</value>
        /// <returns>
        /// The validate failed message.
        /// </returns>
        string ValidateFailedMessage { get; set; }
        #endregion

        #region Public Methods
        /// <summary>
        /// When implemented by a class, validates the value of the control.
        /// </summary>
        /// <returns><c>true</c> if the validate is successed; otherwise <c>false</c>.</returns>
        bool Verify();
        #endregion
    }
}
