' The editor tab's tests share the host's tab cache and one display, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
