' Forms and the working directory are shared by the tests, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
