using System;

internal sealed class CountdownTimer
{
    /// <summary>Time of the timer start.</summary>
    private DateTime startTime;

    /// <summary>Time in <b>milliseconds</b> after which the timer elapses.</summary>
    private int durationMilliseconds;
    private bool flag;

    public CountdownTimer(int milliseconds, bool flag)
    {
        this.durationMilliseconds = milliseconds;
        this.startTime = DateTime.Now;
        this.flag = flag;
    }

    public CountdownTimer(int milliseconds) : this(milliseconds, false)
    {
    }

    /// <summary>
    /// Initializes a new instance of the <see cref="CountdownTimer"/> class given the time after which the timer elapses.
    /// </summary>
    /// <param name="ts">Time after which the timer elapses.</param>
    public CountdownTimer(TimeSpan ts) : this((int)ts.TotalMilliseconds, false)
    {
    }

    /// <summary>
    /// Gets a value indicating whether the <see cref="CountdownTimer"/> has elapsed.
    /// </summary>
    public bool IsElapsed()
    {
        // A duration of -1 means infinite, so such a timer never elapses.
        return this.durationMilliseconds != -1 && this.GetRemainingMilliseconds() == 0;
    }

    /// <summary>
    /// Gets the remaining milliseconds before the <see cref="CountdownTimer"/> has elapsed.
    /// </summary>
    /// <returns>Remaining milliseconds; 0 when the timer has elapsed.
    /// -1 when infinite.</returns>
    public int GetRemainingMilliseconds()
    {
        if (this.durationMilliseconds == -1)
            return -1;
        TimeSpan now = DateTime.Now - this.startTime;
        // Uses wall-clock DateTime.Now, so changing the system clock shifts the remaining time;
        // negative results are clamped to 0.
        int result = this.durationMilliseconds - (int)now.TotalMilliseconds;
        if (result < 0)
            return 0;
        else
            return result;
    }

    /// <summary>
    /// Gets the remaining time before the <see cref="CountdownTimer"/> has elapsed.
    /// </summary>
    /// <returns>Remaining time; 0 when the timer has elapsed.</returns>
    public TimeSpan GetRemainingTime()
    {
        // For an infinite timer this returns -1 ms rather than an infinite span.
        return TimeSpan.FromMilliseconds(this.GetRemainingMilliseconds());
    }

    /// <summary>
    /// Restart the timer from the current time.
    /// </summary>
    public void Restart()
    {
        this.startTime = DateTime.Now;
    }
}
