' The programs keep their state in module variables and share one database per test class, so
' the tests run one after another.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
