# make test: builds the program, its tests and the stand-ins, then runs the tests under Xvfb.
# make run: builds, then starts the program (under Xvfb when there is no display).

XVFB = $(if $(DISPLAY),,xvfb-run -a)
ENV = MONO_IOMAP=all

test: build
	$(ENV) $(XVFB) dotnet test tests --no-build

run: build
	$(ENV) $(XVFB) mono src/bin/Debug/net48/X4Installer.exe

build:
	dotnet build tests

.PHONY: test run build
