' The program's forms share one message loop and default instances: tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
