/// <summary>
/// Sealed HandlerBase subclass whose only member passes the model and a fixed true to the base
/// constructor.
/// </summary>
internal sealed class SessionHandler : HandlerBase
{
	public SessionHandler(Model model) : base(model, true)
	{
	}
}
