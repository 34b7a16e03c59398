' WinForms controls and libgdiplus under Mono are not safe to use from parallel test threads.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
