# `make` builds the program, its tests and the native stand-ins in stubs/; `make test` runs the
# tests and `make run` starts the program, both with the stand-ins on LD_LIBRARY_PATH.
export LD_LIBRARY_PATH := $(CURDIR)/stubs:$(LD_LIBRARY_PATH)
XUNIT := $(or $(NUGET_PACKAGES),$(HOME)/.nuget/packages)/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe

build: stubs/libcomdlg32.so stubs/libole32.so
	dotnet build tests

stubs/lib%.so: stubs/%.c
	gcc -shared -fPIC -Wall -O2 -o $@ $<

test: build
	xvfb-run -a mono $(XUNIT) tests/bin/Debug/net48/comdlg32.Tests.dll -parallel none

run: build
	mono src/bin/Debug/net48/comdlg32.exe
