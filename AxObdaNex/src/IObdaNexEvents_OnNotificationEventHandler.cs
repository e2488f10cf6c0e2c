namespace AxObdaNex
{
    /// <summary>
    /// The sender is the AxObdaNex wrapper; the event carries the state and message.
    /// </summary>
    public delegate void IObdaNexEvents_OnNotificationEventHandler(object sender, IObdaNexEvents_OnNotificationEvent e);
}
