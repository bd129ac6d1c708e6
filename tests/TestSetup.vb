' Forms and shared settings don't mix with parallel runs: the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
