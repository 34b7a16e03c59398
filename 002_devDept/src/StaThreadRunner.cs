/*
 * Runs a subclass's Run on a background STA thread, and StartAndWait lets the caller block until
 * it ends. Unless rethrow is enabled, a failed Run is retried once after one second. The finally
 * block signals the wait event even when Run fails.
 */
using System;
using System.Threading;

abstract class StaThreadRunner
{
    protected abstract void Run();

    private ManualResetEvent threadCallEvent = new ManualResetEvent(false);

    private bool abortOnThreadException;

    protected StaThreadRunner()
    {
    }

    public void Start()
    {
        var callThread = new Thread(RunInternal);
        callThread.SetApartmentState(ApartmentState.STA);
        callThread.IsBackground = true;
        callThread.Name = this.ToString();
        callThread.Start();
    }

    public void StartAndWait()
    {
        Start();
        threadCallEvent.WaitOne();
    }

    private void RunInternal()
    {
        try
        {
            Run();
        }
        catch(Exception e)
        {
            if(abortOnThreadException)
            {
                throw;
            }
            else
            {
                // If the retry also fails, the first exception is logged, not the retry's.
                try
                {
                    Thread.Sleep(1000);
                    Run();
                }
                catch
                {
                    ErrorLog.Append(e);
                }
            }
        }
        finally
        {
            // The event is manual-reset and never reset here, so once it is set, later
            // StartAndWait calls return without waiting.
            threadCallEvent.Set();
        }
    }

    public bool IsRethrowOnFailure()
    {
        return this.abortOnThreadException;
    }

    public void SetRethrowOnFailure(bool value)
    {
        this.abortOnThreadException = value;
    }

}
